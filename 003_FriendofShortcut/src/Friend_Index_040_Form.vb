' Shows one collapsible index tab form whose contents come from a shared dtIndex record, chosen by
' dtIndex_Form_040_Entry, and from dtButton_Index record 40. Load and the public
' Friend_Index_040_Control both copy the record's position and size onto the form, and
' Friend_Image_SetUP then draws the button text, colors and icon from that record. The record's
' Mode field is kept in step with the form width: "O" goes with the stored Width and "C" goes with
' a 24-pixel strip. The shared dtIndex_Form_Proc_Mode decides what clicks do: "Menu" launches the
' registered path, and "Mente" toggles a check mark or opens the update dialog. Dropped folders
' and files are collected into dtDrop_Path, and a 500 ms timer later turns the first one into a
' new index record that replaces this form's record.
Imports System.IO

Public Class Friend_Index_040_Form

    ' For Button Parameter Entry.
    Private ptButton_Entry As Short = 40

    ' Index 040 Table Point
    Private ptButton_Index As Dummy_Button

    ''' <summary>
    ''' The order here matters: geometry comes from the record first, then the button record is
    ''' fetched, then the control is drawn, and only then does the initial mode decide whether the
    ''' form stays full width or collapses to 24 pixels.
    ''' </summary>
    Private Sub Friend_Index_040_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Control Default Data (Font & Size)
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' dtIndex_Form_040_Entry is one-based, so the record sits one slot lower in the array. For
        ' example, entry 5 reads dtIndex(4). The same minus-one offset is used everywhere in this
        ' form.
        Me.Top = dtIndex(dtIndex_Form_040_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_040_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_040_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_040_Entry - 1).Height

        ' Form Title Make.
        Me.Text = "Friend of Shortcut_Index_040_Proc"

        ' Access Table Point Sub.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        ' Friend Image & String Control Prepare.
        Friend_Image_SetUP()

        ' Any mode other than "C" or "O" keeps the stored width and leaves the record's Mode as it
        ' was.
        Select Case dtIndex_Form_040_Mode

            Case "C"
                ' Collapsing always pairs Width 24 with Mode "C", so that the image button click
                ' and MouseEnter can tell which state the form is in.
                Me.Width = 24
                dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C"

            Case "O"
                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status

                    ' Unused entries ("N" and "Z") need their own rules. Every other status simply
                    ' opens at full width.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode

                            Case "Menu"
                                ' In Menu mode an unused entry never accepts drops.
                                Friend_Index_Button.AllowDrop = False

                                ' With option 49 at 0 the form opens, and with 1 it is held
                                ' collapsed. Any other value keeps the full stored width but does
                                ' not touch Mode.
                                Select Case dtOption_Select_49

                                    Case 0 ' Default
                                        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"

                                    Case 1 ' Hold
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C"

                                End Select

                            ' In Mente mode only an "N" entry accepts drops. A "Z" entry opens but
                            ' refuses them.
                            Case "Mente"
                                ' Friend Index_Form Control Prepare.
                                If dtIndex(dtIndex_Form_040_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If

                                dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"

                        End Select

                    ' Entries that are registered, held or deleted always open at full width
                    ' whatever the Proc mode.
                    Case Else
                        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' The caller sets dtIndex_Form_040_Mode before calling. The stored geometry is always
    ''' reapplied first, so every branch starts from the full stored width. Modes that are not
    ''' listed, and "P" and "Q", end with only the geometry refreshed.
    ''' </summary>
    Public Sub Friend_Index_040_Control()

        Me.Top = dtIndex(dtIndex_Form_040_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_040_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_040_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_040_Entry - 1).Height

        Select Case dtIndex_Form_040_Mode

            Case "O"
                Me.Width = dtIndex(dtIndex_Form_040_Entry - 1).Width

                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status

                    ' Drop acceptance is worked out again here with the same rule as Load. This
                    ' lets a change of Proc mode between Menu and Mente take effect without
                    ' reloading the form.
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        If dtIndex(dtIndex_Form_040_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        Select Case dtIndex_Form_Proc_Mode

                            Case "Menu"
                                ' The same option 49 rule as Load: 0 keeps the form open, 1
                                ' collapses it, and any other value leaves Mode unchanged.
                                Select Case dtOption_Select_49

                                    Case 0 ' Default
                                        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"

                                    Case 1 ' Hold
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C"

                                End Select

                            Case "Mente"
                                dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"
                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"

                End Select

            ' Only the button colors change here, and the record is not touched. A later "R" call,
            ' which redraws from the record, brings the derived colors back.
            Case "S"
                ' Color select mode Case 0

                ' Backcolor SetUP.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back

                ' ForeColor SetUP.
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                ' Redraws text, colors and icon from the current record, for example after the
                ' record has been changed elsewhere.
                Friend_Image_SetUP()

            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C"

            Case "E"
                ' Mode is set to "O" first, then PerformClick raises the button's Click event as a
                ' user click would. In Menu mode that click handler ends by collapsing the form to
                ' 24 and setting Mode back to "C".
                dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                ' Mode "T" is written before Close and Dispose, so the record shows the form is
                ' gone. This instance cannot be shown again afterwards.
                dtIndex(dtIndex_Form_040_Entry - 1).Mode = "T"

                Close()
                Dispose()

            Case "P", "Q"


        End Select

    End Sub


    ''' <summary>
    ''' Draws the text button and the image button from the current record. A record whose status is
    ''' not "A", "D", "H", "N" or "Z" only gets the font and image button background steps, and its
    ''' text, colors and icon stay as they were.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim dcColor_Entry As Integer

        Dim dcButton_Font As Font
        Dim dcImage_Button_Font As Font

        ' Subroutine Entry ----->>>

        ' Access Index_Table Point.
        dcButton_Font = Friend_Index_Button.Font
        dcImage_Button_Font = Friend_Index_Image_Button.Font

        ' Option 25 picks the bold size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt. Any other
        ' value, for example 7, is reset to 0 in the shared option and gives 9 pt.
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
        ' The image button always gets a regular 5.25 pt font in the same family as its previous
        ' font.
        Friend_Index_Image_Button.Font = New Font(dcImage_Button_Font.FontFamily, 5.25)
        ' The previous Font objects are released once each button holds a new one. The identity
        ' check stops a font that is still assigned from being disposed.
        If dcButton_Font IsNot Friend_Index_Button.Font Then dcButton_Font.Dispose()
        If dcImage_Button_Font IsNot Friend_Index_Image_Button.Font Then dcImage_Button_Font.Dispose()

        ' Status decides the whole drawing path: "A", "D" and "H" draw from the record's own data,
        ' while "N" and "Z" use the shared dtIndex_Not_Use settings.
        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status

            Case "A", "D", "H"

                ' String SetUP.
                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Index_Type

                    ' Every layout starts with the two lines Button_01 and Button_02, joined by
                    ' CRLF.
                    Case "S"        ' 1 button Mode.
                        Friend_Index_Button.Text =
                        ptButton_Index.Button_01 & vbCrLf &
                        ptButton_Index.Button_02

                    ' For "M" a Fuka_Line of "Y" adds Button_04 and Comment_Line is not looked at.
                    ' Button_03 is added only when Fuka_Line is "N" and Comment_Line is "Y", so at
                    ' most three lines appear.
                    Case "M"        ' ２ button Mode.
                        Friend_Index_Button.Text =
                        ptButton_Index.Button_01 & vbCrLf &
                        ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Fuka_Line

                            Case "N"

                                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Comment_Line

                                    Case "N"

                                    Case "Y"
                                        Friend_Index_Button.Text =
                                        Friend_Index_Button.Text & vbCrLf &
                                        ptButton_Index.Button_03

                                End Select

                            Case "Y"
                                Friend_Index_Button.Text =
                                Friend_Index_Button.Text & vbCrLf &
                                ptButton_Index.Button_04

                        End Select

                    ' For "L" both extra lines can appear, and Button_04 always comes before
                    ' Button_03. For example, Fuka_Line "Y" with Comment_Line "Y" gives four lines
                    ' in the order 01, 02, 04, 03.
                    Case "L"        ' 3 button Mode.

                        Friend_Index_Button.Text =
                        ptButton_Index.Button_01 & vbCrLf &
                        ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Fuka_Line

                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text =
                                Friend_Index_Button.Text & vbCrLf &
                                ptButton_Index.Button_04

                        End Select

                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Comment_Line

                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text =
                                Friend_Index_Button.Text & vbCrLf &
                                ptButton_Index.Button_03

                        End Select

                    ' "X" builds its text with exactly the same rules as "L".
                    Case "X"        ' ４ button Mode.

                        Friend_Index_Button.Text =
                        ptButton_Index.Button_01 & vbCrLf &
                        ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Fuka_Line

                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text =
                                Friend_Index_Button.Text & vbCrLf &
                                ptButton_Index.Button_04

                        End Select

                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Comment_Line

                            Case "N"

                            Case "Y"
                                Friend_Index_Button.Text =
                                Friend_Index_Button.Text & vbCrLf &
                                ptButton_Index.Button_03

                        End Select

                End Select

                ' Color SetUP.
                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status

                    ' Only "A" entries can carry their own colors. Held and deleted entries always
                    ' take the shared option colors.
                    Case "A"
                        ' A Color_Mode other than "N" or "S" sets no colors, so the button keeps
                        ' whatever colors it already had.
                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Color_Mode

                            Case "N"
                                Select Case dtIndex(dtIndex_Form_040_Entry - 1).ID

                                    ' With Color_Mode "N" the ID picks the color set: "F" and "W"
                                    ' take the folder colors, "C", "L" and "U" take the shortcut
                                    ' button colors, and anything else takes the file colors.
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

                            ' Color_B_No and Color_F_No are one-based entries into dtIndex_Color,
                            ' and 0 leaves that color unchanged. For example, Color_B_No 3 builds
                            ' the back color from the A, R, G and B values of dtIndex_Color(2).
                            Case "S"
                                ' BackColor SetUP.
                                If dtIndex(dtIndex_Form_040_Entry - 1).Color_B_No > 0 Then
                                    dcColor_Entry = dtIndex(dtIndex_Form_040_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor =
                                        Color.FromArgb(
                                            dtIndex_Color(dcColor_Entry - 1).Color_A_No,
                                            dtIndex_Color(dcColor_Entry - 1).Color_R_No,
                                            dtIndex_Color(dcColor_Entry - 1).Color_G_No,
                                            dtIndex_Color(dcColor_Entry - 1).Color_B_No)
                                End If
                                ' ForeColor SetUP.
                                If dtIndex(dtIndex_Form_040_Entry - 1).Color_F_No > 0 Then
                                    dcColor_Entry = dtIndex(dtIndex_Form_040_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor =
                                        Color.FromArgb(
                                            dtIndex_Color(dcColor_Entry - 1).Color_A_No,
                                            dtIndex_Color(dcColor_Entry - 1).Color_R_No,
                                            dtIndex_Color(dcColor_Entry - 1).Color_G_No,
                                            dtIndex_Color(dcColor_Entry - 1).Color_B_No)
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

                ' Icon SetUP.
                dcColor_Entry = dtIndex(dtIndex_Form_040_Entry - 1).Image_Number

                ' dcColor_Entry is reused here to hold the record's one-based Image_Number. A
                ' Check of "C" takes priority over every other icon choice.
                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Check

                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage =
                            Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        ' A deleted entry always shows image list entry 7, whatever its own
                        ' Image_ID is.
                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status
                            Case "D"
                                ' Delete second check.
                                Friend_Index_Image_Button.BackgroundImage =
                                    Friend_Main_Form.Friend_Control_ImageList.Images(7)

                            Case Else
                                ' Image_ID picks the icon table and Image_Number the one-based
                                ' slot within it. For example, "F" with Image_Number 2 shows
                                ' dtIcon_Folder(1). An unknown Image_ID clears the icon.
                                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Image_ID

                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage =
                                            dtIcon_ABC(dcColor_Entry - 1).Image

                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage =
                                            dtIcon_Folder(dcColor_Entry - 1).Image

                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage =
                                            dtImage(dcColor_Entry - 1).Image

                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage =
                                            dtParg_Icon(dcColor_Entry - 1).Image

                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select

                End Select

            Case "N"
                ' An "N" entry takes its text and both colors from the shared dtIndex_Not_Use
                ' settings.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Check

                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage =
                            Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else
                        ' The shared icon is shown only when Index_Icon_Mode is "S". Any other
                        ' mode leaves the image button empty.
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If

                End Select

                ' "C" centers the text, and any other Index_Text_Mode aligns it to the left.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            Case "Z"
                ' A "Z" entry is drawn like "N" except that it takes the delete colors instead of
                ' the unused colors.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Check

                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage =
                            Friend_Main_Form.Friend_Control_ImageList.Images(9)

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

        ' Image Button BackColor SetUP.
        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Anchor
            ' This step runs for every status: an Anchor of "A" gives a gray image button, and
            ' anything else gives black.
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray

            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black

        End Select

        ' The image button never shows text, so only its background image is visible.
        Friend_Index_Image_Button.Text = ""

        ' <<<------ Subroutine Exit.

    End Sub

    ''' <summary>
    ''' Hovering over the form or either button reopens a registered entry in Menu mode. Unused
    ''' entries stay as they are, and Mente mode does nothing here.
    ''' </summary>
    Private Sub Friend_Index_040_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode

            Case "Menu"
                If dtIndex(dtIndex_Form_040_Entry - 1).Status = "N" Or
                    dtIndex(dtIndex_Form_040_Entry - 1).Status = "Z" Then
                    Exit Sub

                Else
                    Me.Width = dtIndex(dtIndex_Form_040_Entry - 1).Width
                    dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"

                End If

            Case "Mente"

        End Select

    End Sub

    ''' <summary>
    ''' The button stays disabled while the Menu or Mente work runs, and is enabled again afterwards
    ''' whichever branch ran.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        Friend_Index_Button.Enabled = False

        Select Case dtIndex_Form_Proc_Mode

            Case "Menu"
                Friend_Index_Button_Click_Proc_Menu()

            Case "Mente"
                Friend_Index_Button_Click_Proc_Mente()

        End Select

        Friend_Index_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Acts on the entry in Menu mode, then always collapses the form and asks the menu form to
    ''' close its index, whether the launch worked or not.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        ' Subroutine Entry ----->>>

        Dim ptNewProcessInfo As System.Diagnostics.ProcessStartInfo
        ' Only the Friend_of_Filer and program-with-argument branches use this start info. The
        ' other branches start processes directly.
        ptNewProcessInfo = New System.Diagnostics.ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status

            ' Only registered ("A") and held ("H") entries launch anything. What is launched
            ' depends on the ID.
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_040_Entry - 1).ID

                    Case "F", "W"
                        ' For folders, option 29 at 0 hands the path to Friend_of_Filer, and any
                        ' other value opens it in Explorer.
                        Select Case dtOption_Select_29

                            Case 0 ' To Friend of Filer.

                                ' Default folder Sub Setup.
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_040_Entry - 1).Path
                                ' The path is put into dtOption_Folder_01 before the registry save
                                ' call, so that call sees this entry's path in the shared field.
                                Friend_Module_Registry_Sub_Folder_Save()

                                ' 新しいプロセス起動情報に起動するアプリを設定
                                ptNewProcessInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptNewProcessInfo.Arguments = "1" & " " & "REG"
                                ' 新しいプロセス を起動
                                '   引数 => ProcessStartInfoオブジェクトをセット
                                Try
                                    ' History is recorded only when Start returns without
                                    ' throwing. A failure skips the history update and shows the
                                    ' warning instead.
                                    System.Diagnostics.Process.Start(ptNewProcessInfo)
                                    ' History Add Data Setup
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_040_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Faile Messeage Make.
                                    dtShort_Msg_Top = Me.Top
                                    ' The warning is placed level with the form's top and just
                                    ' past its right edge, 350 pixels wide.
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                        "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    ' Explorer gets the stored path as its argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_040_Entry - 1).Path)
                                    ' History Add Data Setup
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_040_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Faile Messeage Make.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                        "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                    Case "C"
                        Try
                            ' The control panel launch records no history because it uses no
                            ' stored path.
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            ' Faile Messeage Make.
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                        "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"
                        Try
                            ' The stored path is started directly, so the shell opens it with
                            ' whatever program is associated with it.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_040_Entry - 1).Path)
                            ' History Add Data Setup
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_040_Entry - 1).Path
                            Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' Faile Messeage Make.
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        Select Case dtIndex(dtIndex_Form_040_Entry - 1).Image_ID
                            Case "P"
                                ' Image_ID "P" means the stored path is opened by the program
                                ' whose path is held in the one-based dtParg_Icon slot
                                ' Image_Number. dtParg_Icon_Entry is a shared field and keeps that
                                ' slot after this call.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_040_Entry - 1).Image_Number

                                ' 新しいプロセス起動情報に起動するアプリを設定
                                ptNewProcessInfo.FileName =
                                    dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ' The path is wrapped in double quotes so that a path containing
                                ' spaces reaches the program as one argument.
                                ptNewProcessInfo.Arguments =
                                    """" & dtIndex(dtIndex_Form_040_Entry - 1).Path & """"
                                ' 新しいプロセス を起動
                                '   引数 => ProcessStartInfoオブジェクトをセット
                                Try
                                    System.Diagnostics.Process.Start(ptNewProcessInfo)
                                    ' History Add Data Setup
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_040_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Faile Messeage Make.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                        "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    ' Any other Image_ID opens the stored path in Explorer.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_040_Entry - 1).Path)
                                    ' History Add Data Setup
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_040_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Faile Messeage Make.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                        "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                    ' Other IDs launch nothing, but the form still collapses below.
                    Case Else


                End Select

            ' A deleted entry only shows a 300-pixel-wide warning.
            Case "D"
                ' Faile Messeage Make.
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case "N", "Z"
                ' Faile Messeage Make.
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()


        End Select

        ' Width 24 and Mode "C" are set together so the record matches the collapsed form. The
        ' menu form is then asked to close its index.
        Me.Width = 24
        dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C"
        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

        ' <<<-----  Subroutine Exit.

    End Sub

    ''' <summary>
    ''' In Mente mode a click toggles the record's Check between "C" and a single space, then
    ''' redraws the form so the check icon appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        ' Check Click.
        If dtIndex(dtIndex_Form_040_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_040_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_040_Entry - 1).Check = "C"
        End If

        ' Call Mente_Form Icon SetUP.
        Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the image button switches between the stored width with Mode "O" and the
    ''' 24-pixel strip with Mode "C", using the record's Mode to tell which state is current.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode

            Case "Menu"
                If dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_040_Entry - 1).Width
                    dtIndex(dtIndex_Form_040_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_040_Entry - 1).Mode = "C"

                End If

            Case "Mente"
        End Select

    End Sub

    ''' <summary>
    ''' Only the right button is handled. In Menu mode a registered entry opens the property form,
    ''' and in Mente mode the update process runs for any status.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Friend_Index_Button.MouseDown

        ' if right button clock,
        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode

                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_040_Entry - 1).Status

                        Case "N", "Z"
                            ' Nothing Process.
                            Exit Sub

                        Case Else
                            Friend_Index_Button_Index_プロパティ_Proc()

                    End Select

                Case "Mente"
                    Friend_Index_Button_Right_Clock_Proc()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Unused entries cannot be edited and only get a warning. For other entries the record and
    ''' button data are handed to the update dialog through shared fields and written back only on a
    ''' return of "N".
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If dtIndex(dtIndex_Form_040_Entry - 1).Status = "N" Or
            dtIndex(dtIndex_Form_040_Entry - 1).Status = "Z" Then

            ' Faile Messeage Make.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbCrLf &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Exit Sub

        Else
            ' The dialog reads these shared fields to place itself relative to this form.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width

            dtIndex_Update = dtIndex(dtIndex_Form_040_Entry - 1)
            dtButton_Edit = ptButton_Index

            ' ShowDialog blocks until the dialog closes. Dispose runs afterwards so the next
            ' right-click works with a fresh dialog.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()

            ' Any other return value leaves the record and ptButton_Index as they were before the
            ' dialog.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_040_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit

                ' After the record is written back, the Folder_Mente_Form close request is made so
                ' that form can react to the changed entry.
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

            End If

        End If

    End Sub

    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        ' The property form is shown without blocking, so dtIndex_Property holds whichever entry
        ' was right-clicked most recently.
        dtIndex_Property = dtIndex(dtIndex_Form_040_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-drop data gets the Copy effect. Other formats set no effect, so the drop is
        ' not offered to this button.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            ' 他のドラッグデータ形式は受け入れない。
        End If

    End Sub

    ''' <summary>
    ''' Collects up to two existing dropped paths into dtDrop_Path, then restarts the timer so that
    ''' the index is built in the Tick handler after this event has finished.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Friend_Index_Button.DragDrop

        ' Stopping the timer first cancels a Tick left pending from an earlier drop, so only the
        ' latest drop is processed.
        Friend_Drop_Timer_040.Stop()         ' Time Stop.
        Friend_Drop_Timer_040.Enabled = False   ' Time Disable.

        ' Folder_Entry_Table dtDrop_Path was Cloar. 
        dtDrop_Index_Status = "N"
        ' The count is reset before every drop, so dtDrop_Path is refilled from slot 0.
        dtDrop_Index_Use_Entry = 0

        ' ドロップされたデータがファイルなら
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            ' Folders are recorded as "P" and files as "F", and paths that exist as neither are
            ' skipped. For example, a drop of folder A, missing path M, file B and file C stores A
            ' in slot 0 and B in slot 1, then stops with status "O" before C.
            For Each dropPath As String In files
                If Directory.Exists(dropPath) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = dropPath

                ElseIf File.Exists(dropPath) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = dropPath

                End If

                ' Multi Index Drop Check.
                If dtDrop_Index_Use_Entry > 1 Then
                    ' A second recorded path marks the drop as multiple ("O") and ends the scan,
                    ' so no more than two slots are ever written.
                    dtDrop_Index_Status = "O"
                    Exit For
                End If

            Next
            ' The Copy effect is reported back to the drag source even when no dropped path
            ' existed.
            e.Effect = DragDropEffects.Copy

        End If

        ' Make Drop Data Index.
        Friend_Drop_Timer_040.Interval = 500
        ' A 500 ms one-shot delay: the Tick handler stops the timer again as its first step.
        Friend_Drop_Timer_040.Enabled = True

    End Sub

    ''' <summary>
    ''' Builds a new index record from the first dropped path and puts it into this form's dtIndex
    ''' record. If nothing usable was dropped, a warning is shown instead.
    ''' </summary>
    Private Sub Friend_Drop_Timer_040_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_040.Tick

        Friend_Drop_Timer_040.Stop()            ' Time Stop.
        Friend_Drop_Timer_040.Enabled = False   ' Time Disable.

        Select Case dtDrop_Index_Use_Entry
            Case Is > 0

                ' The count is forced to 1, so only slot 0 becomes an index even when two paths
                ' were recorded.
                dtDrop_Index_Use_Entry = 1
                Friend_Module_Master_Index_Height_Size_Make()

                ' Each new record is passed in and out of the module calls through dtIndex_Param,
                ' and the result is stored back into dtIndex_Drop.
                For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                    dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                    dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                    Friend_Module_New_Index_Make()
                    Friend_Module_New_Index_Button_Make()

                    dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
                Next

                ' The new record replaces this form's record, but an Anchor of "A" is kept. Any
                ' other previous Anchor becomes "N".
                Select Case dtIndex(dtIndex_Form_040_Entry - 1).Anchor
                    Case "A"
                        dtIndex(dtIndex_Form_040_Entry - 1) = dtIndex_Drop(0)
                        dtIndex(dtIndex_Form_040_Entry - 1).Anchor = "A"

                    Case Else
                        dtIndex(dtIndex_Form_040_Entry - 1) = dtIndex_Drop(0)
                        dtIndex(dtIndex_Form_040_Entry - 1).Anchor = "N"

                End Select

                ' Check Run Form Update.
                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

            Case Else
                ' Faile Messeage Make.
                dtShort_Msg_Top = Me.Top
                ' This warning is placed 36 pixels to the right of the form's left edge, not
                ' beside the full width like the other warnings.
                dtShort_Msg_Left = Me.Left + 36

                dtShort_Msg_Width = 350
                dtShort_Msg = "*W インデックスに登録する情報がありません。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                Exit Sub

        End Select

    End Sub

End Class
