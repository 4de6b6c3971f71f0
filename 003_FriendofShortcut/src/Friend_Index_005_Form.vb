' Draws and drives one index tab, whose record sits in the shared dtIndex table at the one-based
' position dtIndex_Form_005_Entry and whose label lines sit in dtButton_Index at ptButton_Entry.
' Load and Friend_Index_005_Control take position, size and open/closed Mode from that record, and
' Friend_Image_SetUP turns its Status, Index_Type, colour and image fields into the button's text,
' colours and icon. Other code sends a one-letter command through dtIndex_Form_005_Mode and then
' calls Friend_Index_005_Control. Clicks, right-clicks and file drops behave differently under
' dtIndex_Form_Proc_Mode "Menu", where the stored target is launched, and "Mente", where the
' record is checked, edited or replaced. The entry number and the shared tables must be filled
' before the form loads.
Imports System.IO
Public Class Friend_Index_005_Form
    ''' <summary>
    ''' One-based slot in dtButton_Index; Load reads ptButton_Entry - 1, so the value 5 selects
    ''' element 4.
    ''' </summary>
    Private ptButton_Entry As Short = 5
    ''' <summary>
    ''' Holds the label lines Button_01 to Button_04 used by Friend_Image_SetUP; it is replaced by
    ''' dtButton_Edit after an accepted edit in the update dialog.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Takes colours from the options and geometry from the record, builds the button face, then
    ''' settles the open or collapsed state from the current command letter.
    ''' </summary>
    Private Sub Friend_Index_005_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The entry number is one-based, so an entry of 5 reads geometry from dtIndex(4).
        Me.Top = dtIndex(dtIndex_Form_005_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_005_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_005_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_005_Entry - 1).Height

        Me.Text = "Friend of Shortcut_Index_005_Proc"

        ' This must run before Friend_Image_SetUP, which reads the label lines from
        ' ptButton_Index.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()

        ' Only "C" and "O" are handled at load; any other letter keeps the stored width and leaves
        ' Mode unchanged.
        Select Case dtIndex_Form_005_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_005_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_005_Entry - 1).Status
                    ' Status "N" and "Z" entries take their face from dtIndex_Not_Use rather than
                    ' from their own record.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode drops are never accepted; option 49 chooses whether
                                ' these entries start open (0) or collapsed to 24 pixels (1), and
                                ' any other value leaves Mode as it was.
                                Me.Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only status "N" accepts drops; "Z" refuses them,
                                ' but both open.
                                If CStr(dtIndex(dtIndex_Form_005_Entry - 1).Status) = "N" Then
                                    Me.Friend_Index_Button.AllowDrop = True
                                Else
                                    Me.Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                        End Select
                    ' Every registered status opens at the full stored width.
                    Case Else
                        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Acts on the command letter in dtIndex_Form_005_Mode after re-reading position and size from
    ''' the record, so every command starts from the stored geometry.
    ''' </summary>
    Public Sub Friend_Index_005_Control()

        Me.Top = dtIndex(dtIndex_Form_005_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_005_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_005_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_005_Entry - 1).Height

        Select Case dtIndex_Form_005_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_005_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_005_Entry - 1).Status
                    Case "N", "Z"
                        ' This status-based drop setting only survives in Mente mode, because the
                        ' Menu branch below switches drops off again.
                        If CStr(dtIndex(dtIndex_Form_005_Entry - 1).Status) = "N" Then
                            Me.Friend_Index_Button.AllowDrop = True
                        Else
                            Me.Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Me.Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                End Select
            ' Paints the selection colours only; a later "R" command rebuilds the face through
            ' Friend_Image_SetUP.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_005_Entry - 1).Mode = "C"
            ' Opens the entry and then raises a click, so it runs the same Menu or Mente click
            ' path as a user click.
            Case "E"
                dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            ' The record is marked "T" before the form closes and disposes itself, so nothing on
            ' this form should be used after this branch.
            Case "T"
                dtIndex(dtIndex_Form_005_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' "P", "Q" and any unknown letter change nothing beyond the geometry reset above.
            Case "P", "Q"
                'Do Nothing
            Case Else
                'Do Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds fonts, label text, colours, icon and the image button's backing colour from the
    ''' current record; it is called at load, on the "R" command and after every Mente click.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim dcColor_Entry As Integer
        Dim dcButton_Font As Font = Friend_Index_Button.Font
        Dim dcImage_Font As Font = Friend_Index_Image_Button.Font

        ' Option 49-style choice for font size: 0, 1 and 2 give 9, 9.5 and 10 point bold; any
        ' other value is written back to the shared option as 0, so a value of 3 becomes 0 and
        ' draws 9 point.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(dcButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Friend_Index_Image_Button.Font = New Font(dcImage_Font.FontFamily, 5.25)
        ' New Font always yields a new object, so the previous fonts are disposed on each call;
        ' without this every redraw would leave two font handles behind.
        If dcButton_Font IsNot Friend_Index_Button.Font Then dcButton_Font.Dispose()
        If dcImage_Font IsNot Friend_Index_Image_Button.Font Then dcImage_Font.Dispose()

        ' Registered statuses "A", "D" and "H" build the face from the record; "N" and "Z" use
        ' dtIndex_Not_Use; any other status only gets the font and anchor colour.
        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type sets how many label lines appear: "S" shows two, "M" at most three,
                ' "L" and "X" up to four.
                Select Case dtIndex(dtIndex_Form_005_Entry - 1).Index_Type

                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02

                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        ' For "M", Fuka_Line "Y" adds Button_04 and then Comment_Line is not
                        ' looked at; only with Fuka_Line "N" can Comment_Line "Y" add Button_03.
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_005_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select

                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        ' For "L", both checks are independent, so with both set to "Y" the lines
                        ' read Button_01, Button_02, Button_04, Button_03 in that order.
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End Select

                    ' "X" builds its text the same way as "L".
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03
                        End Select

                End Select

                ' Colours depend on Status; for "A", Color_Mode "N" picks a colour pair by ID and
                ' "S" uses the palette, while any other Color_Mode leaves the button colours
                ' untouched.
                Select Case dtIndex(dtIndex_Form_005_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_005_Entry - 1).ID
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
                                ' Color_B_No and Color_F_No are one-based palette slots and 0
                                ' keeps the current colour; for example Color_B_No 3 builds the
                                ' back colour from the ARGB parts of dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_005_Entry - 1).Color_B_No > 0 Then
                                    dcColor_Entry = dtIndex(dtIndex_Form_005_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(dcColor_Entry - 1).Color_A_No, dtIndex_Color(dcColor_Entry - 1).Color_R_No, dtIndex_Color(dcColor_Entry - 1).Color_G_No, dtIndex_Color(dcColor_Entry - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_005_Entry - 1).Color_F_No > 0 Then
                                    dcColor_Entry = dtIndex(dtIndex_Form_005_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(dcColor_Entry - 1).Color_A_No, dtIndex_Color(dcColor_Entry - 1).Color_R_No, dtIndex_Color(dcColor_Entry - 1).Color_G_No, dtIndex_Color(dcColor_Entry - 1).Color_B_No)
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

                ' The palette variable is reused here as the one-based image slot, so Image_Number
                ' 1 reads element 0 of whichever image table Image_ID selects.
                dcColor_Entry = dtIndex(dtIndex_Form_005_Entry - 1).Image_Number
                ' A checked entry (Check "C") shows image 9 of the main form's list whatever its
                ' status; otherwise a "D" entry shows image 7, and only the rest use Image_ID,
                ' with an unknown Image_ID showing no image.
                If dtIndex(dtIndex_Form_005_Entry - 1).Check = "C"c Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If dtIndex(dtIndex_Form_005_Entry - 1).Status = "D"c Then
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                    Else
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Image_ID
                            Case "A"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(dcColor_Entry - 1).Image
                            Case "F"
                                Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(dcColor_Entry - 1).Image
                            Case "I"
                                Friend_Index_Image_Button.BackgroundImage = dtImage(dcColor_Entry - 1).Image
                            Case "P"
                                Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(dcColor_Entry - 1).Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                    End If
                End If

            ' "N" entries take text, colours, icon and alignment from dtIndex_Not_Use; an
            ' Index_Icon_Mode of "S" shows its image, and an Index_Text_Mode of "C" centres the
            ' text.
            Case "N"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                If dtIndex(dtIndex_Form_005_Entry - 1).Check = "C"c Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If CStr(dtIndex_Not_Use.Index_Icon_Mode) = "S" Then
                        Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                    Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                    End If
                End If
                If CStr(dtIndex_Not_Use.Index_Text_Mode) = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            ' "Z" matches "N" except that the deletion colours from the options replace the
            ' colours of dtIndex_Not_Use.
            Case "Z"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                If dtIndex(dtIndex_Form_005_Entry - 1).Check = "C"c Then
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                Else
                    If CStr(dtIndex_Not_Use.Index_Icon_Mode) = "S" Then
                        Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                    Else
                        Friend_Index_Image_Button.BackgroundImage = Nothing
                    End If
                End If
                If CStr(dtIndex_Not_Use.Index_Text_Mode) = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

        End Select

        ' Runs for every status: Anchor "A" gives the image button a gray backing, any other value
        ' black.
        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' Clearing the text leaves only the background image on the image button.
        Friend_Index_Image_Button.Text = ""
    End Sub

    ''' <summary>
    ''' Shared by the text button, the image button and the form itself; in Menu mode hovering
    ''' reopens a registered entry to full width, while "N" and "Z" entries and Mente mode are left
    ''' as they are.
    ''' </summary>
    Private Sub Friend_Index_005_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, Me.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If CStr(dtIndex(dtIndex_Form_005_Entry - 1).Status) = "N" Or CStr(dtIndex(dtIndex_Form_005_Entry - 1).Status) = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_005_Entry - 1).Width
                    dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub

    ''' <summary>
    ''' The button stays disabled while the Menu or Mente work runs and is enabled again afterwards.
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
    ''' Launches the stored target according to ID, adds the path to history only when the start
    ''' call does not throw, and shows a short warning beside the form when it does; every path then
    ''' collapses the tab and calls the menu form's close request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim psInfo As New System.Diagnostics.ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_005_Entry - 1).ID
                    Case "F", "W"
                        ' With option 29 at 0 a folder is not passed on the command line: its path
                        ' goes to dtOption_Folder_01 and is saved first, then Friend_of_Filer.exe
                        ' in the program directory starts with the arguments "1 REG"; any other
                        ' value opens the folder in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_005_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                psInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                psInfo.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(psInfo)
                                    ' History is updated only after Process.Start returns without
                                    ' an exception, so failed launches never enter it.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_005_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' The warning is placed at the form's right edge (Left +
                                    ' Width) and level with its top.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                              "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_005_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_005_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                              "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' The "C" ID starts control.exe and records no history, since no path is
                    ' involved.
                    Case "C"
                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine &
                          "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' "L" and "U" hand the stored path straight to Process.Start, which lets the
                    ' shell choose how to open it.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_005_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_005_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For "D", Image_ID "P" opens the path with the program stored in dtParg_Icon
                    ' at the one-based Image_Number; any other Image_ID opens it in Explorer.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_005_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_005_Entry - 1).Image_Number
                                psInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so a path with spaces
                                ' reaches the program as a single argument, for example "C:\My
                                ' Docs\a.txt".
                                psInfo.Arguments = """" & dtIndex(dtIndex_Form_005_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(psInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_005_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                              "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_005_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_005_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                              "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select
            ' A deleted entry is not launched; only a 300-pixel warning is shown.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                          "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            ' "N" and "Z" entries have nothing to launch and only show a warning; registered
            ' entries with an ID not listed above launch nothing and show no warning.
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                          "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' The tab collapses after every Menu click, whether the launch worked, failed or was
        ' refused.
        Me.Width = 24
        dtIndex(dtIndex_Form_005_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' A Mente click flips Check between "C" and a space, then redraws so the checked image appears
    ''' or disappears at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If CStr(dtIndex(dtIndex_Form_005_Entry - 1).Check) = "C" Then
            dtIndex(dtIndex_Form_005_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_005_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the image button toggles the tab between full width with Mode "O" and 24 pixels
    ''' with Mode "C"; Mente mode ignores the click.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Mode = "C" Then
                    Me.Width = Friend_Module_Table.dtIndex(Friend_Module_Table.dtIndex_Form_005_Entry - 1).Width
                    dtIndex(dtIndex_Form_005_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_005_Entry - 1).Mode = "C"
                End If
            Case "Mente"
        End Select

    End Sub

    ''' <summary>
    ''' Only the right button acts: Menu mode opens the property view for registered entries, Mente
    ''' mode opens the edit dialog.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode

                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_005_Entry - 1).Status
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
    ''' "N" and "Z" entries cannot be edited and only show a warning; otherwise the record and label
    ''' lines go to dtIndex_Update and dtButton_Edit, the update dialog runs modally, and they are
    ''' written back only when dtUpdate_Form_Return is "N".
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If CStr(dtIndex(dtIndex_Form_005_Entry - 1).Status) = "N" Or CStr(dtIndex(dtIndex_Form_005_Entry - 1).Status) = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine &
                  "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' The form's position and width are passed so the dialog can be placed relative to
            ' this tab.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_005_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes; disposing the default instance afterwards
            ' makes the next call create a fresh dialog.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            If CStr(dtUpdate_Form_Return) = "N" Then
                dtIndex(dtIndex_Form_005_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                ' After an accepted edit, Folder_Mente_Form's close request is called so the
                ' change can be applied elsewhere.
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hands the current record to the property form through dtIndex_Property before showing it
    ''' without blocking.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        dtIndex_Property = dtIndex(dtIndex_Form_005_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    ''' <summary>
    ''' Only file-drop data is offered a copy effect; anything else keeps the default effect, so the
    ''' drop is refused and DragDrop never runs for it.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Collects the dropped paths and starts a 500 ms timer so the index is built in the Tick
    ''' handler rather than during the drag event; the timer is stopped first so an earlier pending
    ''' drop is dropped.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop

        Friend_Drop_Timer_005.Stop()
        Friend_Drop_Timer_005.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' GetData returns Object, and this assignment relies on Visual Basic's implicit
            ' conversion to a String array.
            Dim dcDrop_Files As String() = e.Data.GetData(DataFormats.FileDrop)
            ' Only paths that exist are kept, folders as "P" and files as "F"; collection stops at
            ' the second kept path with status "O", so a drop of three files records the first
            ' two.
            For Each dcStr As String In dcDrop_Files
                If System.IO.Directory.Exists(dcStr) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = dcStr
                ElseIf File.Exists(dcStr) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = dcStr
                End If
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next dcStr
            e.Effect = DragDropEffects.Copy
        End If
        Friend_Drop_Timer_005.Interval = 500
        Friend_Drop_Timer_005.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs once per drop because the timer stops itself first; with at least one kept path it
    ''' builds a new record, otherwise it shows a warning.
    ''' </summary>
    Private Sub Friend_Drop_Timer_005_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_005.Tick
        Friend_Drop_Timer_005.Stop()
        Friend_Drop_Timer_005.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then

            ' The count is forced to 1, so only the first kept path is used even when two were
            ' collected.
            dtDrop_Index_Use_Entry = 1
            Friend_Module_Master_Index_Height_Size_Make()

            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param carries the record in and out: the two module routines work on it,
                ' and the result is stored back into dtIndex_Drop.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next dtDrop_Index_Entry

            ' The new record replaces the whole entry, then Anchor is restored: "A" stays "A" and
            ' any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_005_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_005_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_005_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_005_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_005_Entry - 1).Anchor = "N"
            End Select

            ' The change is passed on through Folder_Mente_Form's close request, as after an
            ' accepted edit.
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else
            ' Reached when no dropped item was an existing file or folder; this warning sits 36
            ' pixels right of the form's left edge rather than at its right edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub

End Class
