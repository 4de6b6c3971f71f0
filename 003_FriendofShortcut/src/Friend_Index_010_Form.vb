''' <summary>
''' Shows one shortcut entry of the shared table dtIndex, chosen by the 1-based
''' dtIndex_Form_010_Entry, as a form holding a text button and an icon button. The form is either
''' collapsed to a 24-pixel strip or opened to the entry's stored width. Load and the public
''' Friend_Index_010_Control read the entry's geometry, and Friend_Image_SetUP turns the entry's
''' status, type and color fields plus the caption record ptButton_Index into text, colors and icon.
''' The global dtIndex_Form_Proc_Mode decides behavior: in "Menu" a click launches the target and
''' then asks the menu form to close, and in "Mente" a click toggles the entry's check mark while a
''' right click opens the modal update form. Opening and collapsing write "O" or "C" back into the
''' entry's Mode, and a dropped file or folder is buffered and, after a 500 ms timer, turned into a
''' new entry that replaces this one.
''' </summary>
Public Class Friend_Index_010_Form
    ''' <summary>
    ''' Fixed 1-based slot in dtButton_Index whose caption lines this form shows, so Load reads
    ''' dtButton_Index(9).
    ''' </summary>
    Private ptButton_Entry As Short = 10
    ''' <summary>
    ''' Caption record whose Button_01 to Button_04 lines make up the button text; a successful
    ''' maintenance edit replaces it with dtButton_Edit.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    Private Sub Friend_Index_010_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the entry at dtIndex_Form_010_Entry - 1, so that global must
        ' hold this form's 1-based slot before the form loads.
        Me.Top = dtIndex(dtIndex_Form_010_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_010_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_010_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_010_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_010_Proc"

        ' Must be set before Friend_Image_SetUP, which builds the caption from this record.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ' dtIndex_Form_010_Mode picks the starting state: "O" opens at the stored width and "C"
        ' collapses to 24 pixels. Any other value keeps the stored width and writes no Mode.
        Select Case dtIndex_Form_010_Mode
            Case "O"
                ' Entries with status "N" or "Z" get the special width and drop rules below; every
                ' other status simply opens.
                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode no entry accepts drops. Option 49 then decides
                                ' whether an "N" or "Z" entry stays open (0) or shrinks to the
                                ' 24-pixel strip (1); other option values leave Mode as it was.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49

                                    Case Is = 0
                                        '透過なし
                                        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"

                                    Case Is = 1
                                        '透過
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C"

                                End Select

                            ' In Mente mode only an "N" entry accepts drops, which is how a file
                            ' dropped on an empty slot becomes a new entry through the drop timer.
                            Case "Mente"
                                If dtIndex(dtIndex_Form_010_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"

                        End Select
                    Case Else

                        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"

                End Select

            ' Collapsing keeps Top, Left and Height from the entry and only narrows the width.
            Case "C"
                Me.Width = 24

                dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C"

        End Select

    End Sub
    ''' <summary>
    ''' Public entry point for other forms, which set dtIndex_Form_010_Mode to a one-letter command
    ''' before calling it. Geometry is always reloaded from the entry first, so changed Top, Left,
    ''' Width or Height values in dtIndex take effect here. The command then decides what else
    ''' happens.
    ''' </summary>
    Public Sub Friend_Index_010_Control()

        Me.Top = dtIndex(dtIndex_Form_010_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_010_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_010_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_010_Entry - 1).Height

        Select Case dtIndex_Form_010_Mode
            Case Is = "O"

                Me.Width = dtIndex(dtIndex_Form_010_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status
                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case Is = "N", "Z"
                        If dtIndex(dtIndex_Form_010_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If
                        ' Same width rule as in Load: in Menu mode, option 49 = 1 keeps "N" and
                        ' "Z" entries collapsed.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"

                                Select Case dtOption_Select_49

                                    Case Is = 0
                                        '透過なし
                                        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"

                                    Case Is = 1
                                        '透過 
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C"

                                End Select

                            Case "Mente"

                                dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"

                        End Select
                    Case Else

                        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"

                End Select

            ' "S" only repaints the text button with the selection colors; a later "R" command
            ' repaints it through Friend_Image_SetUP.
            Case Is = "S"

                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" rebuilds caption, colors and icon from the current entry, for example after
            ' dtIndex was changed elsewhere.
            Case Is = "R"

                Call Friend_Image_SetUP()

            Case Is = "C"

                Me.Width = 24

                dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C"

            ' "E" reopens the entry and then replays a click, so the click handler runs under the
            ' current dtIndex_Form_Proc_Mode as if the user had pressed the button.
            Case Is = "E"
                '編集プロセス復帰
                dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"
                Call Friend_Index_Button.PerformClick()

            ' "T" marks the entry as closed in dtIndex before the form closes and is disposed;
            ' this form object must not be used afterwards.
            Case Is = "T"

                dtIndex(dtIndex_Form_010_Entry - 1).Mode = "T"

                Me.Close()
                Me.Dispose()

            ' "P" and "Q" apply only the geometry reload above.
            Case Is = "P", "Q"

        End Select

    End Sub
    ''' <summary>
    ''' Renders the entry into the two buttons. It reads Status, Index_Type, the line flags,
    ''' Color_Mode, Check, Image_ID, Image_Number and Anchor from dtIndex, and the caption lines
    ''' from ptButton_Index, so both must be current before it runs. Statuses other than "A", "D",
    ''' "H", "N" and "Z" change only the fonts and the icon button's back color and text.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim ptImage_Number As Integer
        Dim ptColor_No As Integer


        Dim dcButton_F As Font = Friend_Index_Button.Font
        Dim dcImage_F As Font = Friend_Index_Image_Button.Font

        ' Option 25 selects the caption size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt, all
        ' bold.
        Select Case dtOption_Select_25

            Case Is = 0

                Friend_Index_Button.Font = New Font(dcButton_F.FontFamily, 9, FontStyle.Bold)

            Case Is = 1

                Friend_Index_Button.Font = New Font(dcButton_F.FontFamily, 9.5, FontStyle.Bold)

            Case Is = 2

                Friend_Index_Button.Font = New Font(dcButton_F.FontFamily, 10, FontStyle.Bold)

            ' An out-of-range option, for example 7, is reset to 0 in the shared option variable
            ' and drawn at 9 pt.
            Case Else

                dtOption_Select_25 = 0

                Friend_Index_Button.Font = New Font(dcButton_F.FontFamily, 9, FontStyle.Bold)

        End Select

        Friend_Index_Image_Button.Font = New Font(dcImage_F.FontFamily, 5.25)
        ' The previous fonts are disposed only once the controls hold their replacements, so the
        ' font in use is never disposed.
        If dcButton_F IsNot Friend_Index_Button.Font Then dcButton_F.Dispose()
        If dcImage_F IsNot Friend_Index_Image_Button.Font Then dcImage_F.Dispose()

        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status

            Case Is = "A", "D", "H"

                ' Caption lines by Index_Type: "S" shows Button_01 and Button_02, "M" adds at most
                ' one more line, and "L" and "X" can add both Button_04 and Button_03. Any other
                ' type keeps the caption the button already had.
                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Index_Type
                    Case Is = "S"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02

                    Case Is = "M"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        ' For "M" the Button_04 line wins: with Fuka_Line "Y" the Button_03 line
                        ' is not added even when Comment_Line is "Y", and a Fuka_Line other than
                        ' "N" or "Y" adds nothing.
                        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Fuka_Line
                            Case Is = "N"

                                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Comment_Line
                                    Case Is = "N"
                                        '未設定

                                    Case Is = "Y"

                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03

                                End Select

                            Case Is = "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04

                        End Select
                    ' Example: Fuka_Line "Y" and Comment_Line "Y" give four lines in the order
                    ' Button_01, Button_02, Button_04, Button_03. Flag values other than "Y" add
                    ' no line.
                    Case Is = "L"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_010_Entry - 1).Fuka_Line <> "N" Then
                            If dtIndex(dtIndex_Form_010_Entry - 1).Fuka_Line = "Y" Then

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04

                            End If
                        End If
                        If dtIndex(dtIndex_Form_010_Entry - 1).Comment_Line <> "N" Then
                            If dtIndex(dtIndex_Form_010_Entry - 1).Comment_Line = "Y" Then

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03

                            End If
                        End If

                    Case Is = "X"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_010_Entry - 1).Fuka_Line <> "N" Then
                            If dtIndex(dtIndex_Form_010_Entry - 1).Fuka_Line = "Y" Then

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_04

                            End If
                        End If
                        If dtIndex(dtIndex_Form_010_Entry - 1).Comment_Line <> "N" Then
                            If dtIndex(dtIndex_Form_010_Entry - 1).Comment_Line = "Y" Then

                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine & ptButton_Index.Button_03

                            End If
                        End If
                End Select
                ' Colors by status: "A" follows Color_Mode, while "H" and "D" use the hold and
                ' delete option colors.
                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status
                    Case Is = "A"
                        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Color_Mode
                            Case Is = "N"
                                ' With Color_Mode "N" the entry ID picks the palette: "F" and "W"
                                ' get the folder colors, "C", "L" and "U" the shortcut-button
                                ' colors, and any other ID the file colors.
                                Select Case dtIndex(dtIndex_Form_010_Entry - 1).ID
                                    Case Is = "F", "W"

                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                    Case Is = "C", "L", "U"

                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                    Case Else
                                        '未設定

                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font

                                End Select
                            ' With Color_Mode "S" the entry holds 1-based indexes into
                            ' dtIndex_Color, and a zero keeps the button's current color. Example:
                            ' Color_B_No = 3 reads dtIndex_Color(2) and passes its A, R, G and B
                            ' fields to Color.FromArgb in that order. Other Color_Mode values
                            ' change no color.
                            Case Is = "S"

                                If dtIndex(dtIndex_Form_010_Entry - 1).Color_B_No > 0 Then

                                    ptColor_No = dtIndex(dtIndex_Form_010_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)

                                End If

                                If dtIndex(dtIndex_Form_010_Entry - 1).Color_F_No > 0 Then

                                    ptColor_No = dtIndex(dtIndex_Form_010_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)

                                End If
                        End Select

                    Case Is = "H"

                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

                    Case Is = "D"

                        Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                    Case Else
                        '未定義

                        Friend_Index_Button.BackColor = dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Hold_Font

                End Select

                ' Image_Number is a 1-based index into whichever icon array Image_ID selects
                ' below.
                ptImage_Number = dtIndex(dtIndex_Form_010_Entry - 1).Image_Number

                ' A checked entry (Check "C") shows ImageList image 9, ahead of the deleted-status
                ' image 7 and ahead of the entry's own icon.
                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Check

                    Case "C"

                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else

                        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status
                            Case Is = "D"

                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' Image_ID chooses the icon source: "A" uses dtIcon_ABC, "F"
                                ' dtIcon_Folder, "I" dtImage and "P" dtParg_Icon, and any other
                                ' value clears the icon.
                                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Image_ID
                                    Case Is = "A"

                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image

                                    Case Is = "F"

                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image

                                    Case Is = "I"

                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image

                                    Case Is = "P"

                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image

                                    Case Else

                                        Friend_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select
                End Select

            ' "N" entries take their text, colors, icon and alignment from the shared
            ' dtIndex_Not_Use template, though the check mark still overrides the icon.
            Case Is = "N"

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Check

                    Case "C"

                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else

                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then

                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image

                        Else

                            Friend_Index_Image_Button.BackgroundImage = Nothing

                        End If

                End Select
                ' Text mode "C" centers the caption; any other value aligns it left.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then

                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter

                Else

                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft

                End If
            ' "Z" uses the same template as "N" but paints the button with the delete colors.
            Case Is = "Z"

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_010_Entry - 1).Check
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

        ' Anchor "A" shades the icon button gray and any other value black; its text is cleared so
        ' that only the background image shows.
        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Anchor
            Case "A"

                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else

                Friend_Index_Image_Button.BackColor = Color.Black

        End Select
        Friend_Index_Image_Button.Text = ""

    End Sub
    ''' <summary>
    ''' Hovering over the form or either button in Menu mode opens any entry other than "N" or "Z"
    ''' to its stored width. Mente mode ignores hover.
    ''' </summary>
    Private Sub Friend_Index_010_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode

            Case Is = "Menu"

                If dtIndex(dtIndex_Form_010_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_010_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_010_Entry - 1).Width
                    dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"
                End If

            Case Is = "Mente"


            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' The button stays disabled while the mode handler runs, so a second click cannot start the
    ''' same launch or toggle before the first finishes. It is re-enabled afterwards whichever mode
    ''' ran.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click


        Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode

            Case Is = "Menu"

                Call Friend_Index_Button_Click_Proc_Menu()

            Case Is = "Mente"

                Call Friend_Index_Button_Click_Proc_Mente()

            Case Else

        End Select
        Friend_Index_Button.Enabled = True

    End Sub
    ''' <summary>
    ''' Menu-mode launch: only "A" and "H" entries start anything, and the entry ID decides how.
    ''' Starts other than the control panel record the path in history when they succeed, and a
    ''' failed start shows a short message beside the form instead of throwing. After the status
    ''' switch the form collapses and the menu is asked to close.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' Only the Friend_of_Filer and dtParg_Icon launches use this start info; the other starts
        ' pass strings to Process.Start directly.
        Dim ptPSI As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status

            Case Is = "A", "H"

                Select Case dtIndex(dtIndex_Form_010_Entry - 1).ID

                    Case Is = "F", "W"

                        ' With option 29 = 0, folders go to Friend_of_Filer.exe in the program
                        ' directory. The path is first stored in dtOption_Folder_01 and saved to
                        ' the registry, and only then is the program started with the arguments "1
                        ' REG". Any other option value opens the folder in Explorer.
                        Select Case dtOption_Select_29

                            Case Is = 0

                                dtOption_Folder_01 = dtIndex(dtIndex_Form_010_Entry - 1).Path

                                Call Friend_Module_Registry_Sub_Folder_Save()

                                ptPSI.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"

                                ptPSI.Arguments = "1 REG"

                                Try

                                    System.Diagnostics.Process.Start(ptPSI)
                                    ' History is recorded only after Process.Start returns without
                                    ' an exception.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_010_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    ' The message is placed level with the form's top, just to the
                                    ' right of its current width.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            Case Else

                                Try

                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_010_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_010_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                        End Select

                    Case Is = "C"     'コントロールパネル
                        Try

                            System.Diagnostics.Process.Start("control.exe")

                        Catch ex As Exception

                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine & "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try
                    ' "L" and "U" paths are passed straight to Process.Start, so the path itself
                    ' is what gets opened.
                    Case Is = "L", "U"      'ショートカット/URL
                        Try

                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_010_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_010_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try
                    Case Is = "D"


                        Select Case dtIndex(dtIndex_Form_010_Entry - 1).Image_ID

                            ' For "D" with Image_ID "P", Image_Number picks a program from
                            ' dtParg_Icon and leaves the shared dtParg_Icon_Entry pointing at it.
                            ' The entry's path is wrapped in double quotes so a path with spaces
                            ' arrives as one argument: C:\My Docs\a.txt becomes "C:\My
                            ' Docs\a.txt".
                            Case Is = "P" '実行コマンド

                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_010_Entry - 1).Image_Number
                                ptPSI.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptPSI.Arguments = """" & dtIndex(dtIndex_Form_010_Entry - 1).Path & """"

                                Try

                                    System.Diagnostics.Process.Start(ptPSI)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_010_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            ' Other "D" entries are handed to Explorer with the path as its
                            ' argument.
                            Case Else

                                Try

                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_010_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_010_Entry - 1).Path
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

            ' Status "D" and the unused statuses "N" and "Z" only show a warning, and nothing is
            ' started.
            Case Is = "D"

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case Is = "N", "Z"

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine & "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Reached after every branch of the status switch, including the message cases, so a click
        ' ends with the entry collapsed and the menu asked to close.
        Me.Width = 24
        dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C"

        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub
    ''' <summary>
    ''' A Mente-mode click toggles the check mark between "C" and a single space and then
    ''' re-renders, so the checked icon (ImageList image 9) appears or disappears at once. Any value
    ''' other than "C" counts as unchecked and becomes "C".
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If dtIndex(dtIndex_Form_010_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_010_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_010_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()

    End Sub
    ''' <summary>
    ''' In Menu mode the icon button toggles the form between the 24-pixel strip and the stored
    ''' width, keeping Mode in step; in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode

            Case Is = "Menu"

                If dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C" Then

                    Me.Width = dtIndex(dtIndex_Form_010_Entry - 1).Width
                    dtIndex(dtIndex_Form_010_Entry - 1).Mode = "O"


                Else

                    Me.Width = 24
                    dtIndex(dtIndex_Form_010_Entry - 1).Mode = "C"

                End If

            Case Is = "Mente"


            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Only right clicks act here. In Menu mode they open the property window for entries other
    ''' than "N" and "Z", and in Mente mode the maintenance routine decides, rejecting "N" and "Z"
    ''' itself with a message.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode

                Case Is = "Menu"

                    Select Case dtIndex(dtIndex_Form_010_Entry - 1).Status
                        Case Is = "N", "Z"
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case Is = "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Edits the entry through the modal update form, exchanging data by globals. The form's
    ''' position, the entry and its caption record go into dtUpdate_Form_Call_Top, Left and Width,
    ''' dtIndex_Update and dtButton_Edit before ShowDialog, and are read back after the dialog
    ''' closes.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If dtIndex(dtIndex_Form_010_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_010_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine & "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_010_Entry - 1)
            dtButton_Edit = ptButton_Index

            ' ShowDialog blocks until the dialog closes, and the dialog is disposed right after so
            ' the next right click starts from a new form.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()

            ' Only a return code of "N" writes the edited entry and caption back and then makes
            ' the maintenance form's close request; any other code leaves this form's data
            ' unchanged.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_010_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Hands the entry to the property window through dtIndex_Property and shows that window
    ''' modelessly, so this form keeps running while it is open.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        dtIndex_Property = dtIndex(dtIndex_Form_010_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub
    '
    '
    ' ＤＲＡＧ　＆　ＤＲＯＰ
    '
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-system drops get the Copy effect; this handler sets no effect for other data.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub
    ''' <summary>
    ''' Collects at most two dropped paths into dtDrop_Path, tagging folders "P" and files "F", and
    ''' leaves the real work to Friend_Drop_Timer_010 so the drop event returns first. Paths that
    ''' are neither an existing folder nor an existing file are skipped and not counted.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        Dim ptPATH As String

        ' A drop that arrives while the timer is still pending cancels it and resets the buffer,
        ' so only the latest drop is processed.
        Friend_Drop_Timer_010.Stop()
        Friend_Drop_Timer_010.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim ptFiles() As String
            ptFiles = e.Data.GetData(DataFormats.FileDrop)
            For Each ptPATH In ptFiles

                If System.IO.Directory.Exists(ptPATH) Then

                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptPATH

                ElseIf System.IO.File.Exists(ptPATH) Then

                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptPATH

                End If
                ' A second valid path marks the drop as multiple ("O") and stops the scan.
                ' Example: dropping three files stores the first two, sets the status to "O" and
                ' ignores the third.
                If dtDrop_Index_Use_Entry > 1 Then

                    dtDrop_Index_Status = "O"
                    Exit For

                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        'ドロップ完了タイマー
        Friend_Drop_Timer_010.Interval = 500
        ' After 500 ms the Tick handler builds the entry from the buffered paths.
        Friend_Drop_Timer_010.Enabled = True

    End Sub
    ''' <summary>
    ''' Turns the buffered drop into an index entry. The count is forced to 1, so even a multi-item
    ''' drop registers only its first path.
    ''' </summary>
    Private Sub Friend_Drop_Timer_010_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_010.Tick

        Friend_Drop_Timer_010.Stop()
        Friend_Drop_Timer_010.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            '
            'データ処理へ
            '
            dtDrop_Index_Use_Entry = 1

            Call Friend_Module_Master_Index_Height_Size_Make()
            '
            'マスターインデックスへ登録
            '
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                ' The drop template receives the path and goes to Friend_Module_New_Index_Make and
                ' Friend_Module_New_Index_Button_Make through dtIndex_Param, and the result is
                ' copied back from dtIndex_Param afterwards.
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' The new entry replaces this slot but keeps the slot's anchor: "A" stays "A" and any
            ' other value becomes "N".
            Select Case dtIndex(dtIndex_Form_010_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_010_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_010_Entry - 1).Anchor = "A"
                Case Else

                    dtIndex(dtIndex_Form_010_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_010_Entry - 1).Anchor = "N"

            End Select

            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else

            ' Reached when no dropped item was an existing file or folder, or when the drop held
            ' no file list. The message sits 36 pixels right of the form's left edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If

    End Sub
End Class
