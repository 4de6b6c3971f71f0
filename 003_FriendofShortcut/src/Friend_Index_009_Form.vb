' Shows one shortcut index entry, slot 9, as a small window whose position, size, caption, colors
' and icon all come from the shared dtIndex entry chosen by dtIndex_Form_009_Entry and from the
' dtButton_Index captions. Load and Friend_Index_009_Control size the window and record its Mode
' in the entry: "C" is a 24-pixel collapsed strip and "O" is the stored width. Friend_Image_SetUP
' redraws the window from the entry whenever it changes. Other code sends commands by setting
' dtIndex_Form_009_Mode and calling Friend_Index_009_Control. In "Menu" mode a click launches the
' registered target and collapses the window; in "Mente" mode a click toggles a check mark, a
' right-click opens the update dialog, and file drops replace the entry after a 500 ms timer.
Imports System.IO

Public Class Friend_Index_009_Form
    ''' <summary>
    ''' 1-based slot of this form in dtButton_Index, so its captions are read from
    ''' dtButton_Index(8).
    ''' </summary>
    Dim ptButton_Entry As Int16 = 9

    ''' <summary>
    ''' Caption set copied at load; Friend_Index_Button_Right_Clock_Proc replaces it after a
    ''' confirmed edit, and Friend_Image_SetUP reads it to build the button text.
    ''' </summary>
    Dim ptButton_Index As Friend_Module_Table.Dummy_Button

    Private Sub Friend_Index_009_Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' dtIndex_Form_009_Entry is 1-based, so entry n is stored at dtIndex(n - 1); the stored
        ' bounds restore the window's last layout.
        Me.Top = dtIndex(dtIndex_Form_009_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_009_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_009_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_009_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_009_Proc"


        ' Must run before Friend_Image_SetUP, which builds the button text from these captions.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ' Any value other than "C" or "O" leaves the window at the stored bounds and the entry's
        ' Mode unchanged.
        Select Case dtIndex_Form_009_Mode

            Case "C"

                Me.Width = 24
                dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C"

            Case "O"

                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status

                    ' For status N or Z in Menu mode, drops are never accepted and
                    ' dtOption_Select_49 picks the start state: 0 opens the window, 1 collapses it
                    ' to 24 pixels, and any other value leaves the width and Mode as they were.
                    Case "N", "Z"

                        Select Case dtIndex_Form_Proc_Mode

                            Case "Menu"

                                Friend_Index_Button.AllowDrop = False

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C"
                                End Select

                            Case "Mente"

                                ' In Mente mode only an N entry accepts file drops, which
                                ' Friend_Index_Button_DragDrop handles; a Z entry still opens but
                                ' refuses them.
                                If dtIndex(dtIndex_Form_009_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If

                                dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"
                        End Select

                    ' Every other status starts open at the stored width.
                    Case Else

                        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Command entry point. The bounds are reapplied from the entry first, so every command also
    ''' re-syncs the window with dtIndex before acting.
    ''' </summary>
    Sub Friend_Index_009_Control()

        Me.Top = dtIndex(dtIndex_Form_009_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_009_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_009_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_009_Entry - 1).Height

        Select Case dtIndex_Form_009_Mode

            Case "C"

                Me.Width = 24
                dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C"

            Case "O"

                Me.Width = dtIndex(dtIndex_Form_009_Entry - 1).Width

                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status

                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case "N", "Z"

                        If dtIndex(dtIndex_Form_009_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        ' Unlike Load, AllowDrop has already been settled above, so this switch
                        ' only decides the width and Mode.
                        Select Case dtIndex_Form_Proc_Mode

                            Case "Menu"

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C"
                                End Select

                            Case "Mente"

                                dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"

                        End Select

                    Case Else

                        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"

                End Select

            ' S applies only the selection colors; width, Mode and icon stay as they are, and a
            ' later R command restores the normal colors through Friend_Image_SetUP.
            Case "S"

                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                Call Friend_Image_SetUP()

            ' E marks the entry open and then raises the button's Click handler, so the same Menu
            ' or Mente action runs as for a user click.
            Case "E"

                dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"

                ' T records the terminated Mode before closing; after Dispose this form instance
                ' cannot be shown again.
                dtIndex(dtIndex_Form_009_Entry - 1).Mode = "T"

                Me.Close()

                Me.Dispose()


            ' P and Q, like any unknown command, change nothing beyond the bounds reapplied above.
            Case "P", "Q"


            Case Else


        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the caption, colors and icon from the entry and the shared options; it runs at
    ''' load, on the R command and after each Mente check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim ptIndex_Button_Font As Font = Friend_Index_Button.Font
        Dim ptIndex_Image_Button_Font As Font = Friend_Index_Image_Button.Font
        Dim ptColor_Entry As Integer

        ' dtOption_Select_25 picks the caption size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt;
        ' any other value is reset to 0 in the shared option and drawn at 9 pt.
        Select Case dtOption_Select_25
            Case Is = 0
                Friend_Index_Button.Font = New Font(ptIndex_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                Friend_Index_Button.Font = New Font(ptIndex_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                Friend_Index_Button.Font = New Font(ptIndex_Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptIndex_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select


        Friend_Index_Image_Button.Font = New Font(ptIndex_Image_Button_Font.FontFamily, 5.25)
        ' The previous Font objects are disposed only after the new ones are assigned, and only
        ' when they are no longer the control's current font.
        If ptIndex_Button_Font IsNot Friend_Index_Button.Font Then ptIndex_Button_Font.Dispose()
        If ptIndex_Image_Button_Font IsNot Friend_Index_Image_Button.Font Then ptIndex_Image_Button_Font.Dispose()

        ' Only statuses A, D, H, N and Z are drawn here; with any other status the caption, colors
        ' and icon keep whatever they last showed.
        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status

            Case "A", "D", "H"

                ' Every type starts from Button_01 and Button_02 on two lines; an Index_Type other
                ' than S, M, L or X leaves the caption unchanged.
                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02

                    Case "M"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02

                        ' For type M the two extra lines exclude each other: Fuka_Line "Y" appends
                        ' Button_04 and skips Button_03, so an M caption has at most three lines.
                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Fuka_Line
                            Case "N"

                                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"

                                        Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03 ' Append

                                End Select

                            Case "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04 ' Append

                        End Select

                    Case "L"

                        ' For types L and X both extras can be appended, Button_04 first and then
                        ' Button_03; with Fuka_Line and Comment_Line both "Y" the caption has four
                        ' lines.
                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04 ' Append
                        End Select

                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03 ' Append
                        End Select

                    Case "X"

                        Friend_Index_Button.Text = ptButton_Index.Button_01 + vbCrLf + ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_04 ' Append
                        End Select

                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"

                                Friend_Index_Button.Text = Friend_Index_Button.Text + vbCrLf + ptButton_Index.Button_03 ' Append
                        End Select

                End Select

                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status

                    Case "A"

                        ' Color_Mode "N" takes colors from the shared options according to the
                        ' entry's ID value, while "S" takes them from the dtIndex_Color table.
                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Color_Mode
                            Case "N"

                                Select Case dtIndex(dtIndex_Form_009_Entry - 1).ID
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

                                ' Color numbers are 1-based and 0 keeps the current color; for
                                ' example, Color_B_No = 3 builds the back color from the ARGB
                                ' values in dtIndex_Color(2).
                                If dtIndex(dtIndex_Form_009_Entry - 1).Color_B_No > 0 Then

                                    ptColor_Entry = dtIndex(dtIndex_Form_009_Entry - 1).Color_B_No

                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)

                                End If

                                If dtIndex(dtIndex_Form_009_Entry - 1).Color_F_No > 0 Then

                                    ptColor_Entry = dtIndex(dtIndex_Form_009_Entry - 1).Color_F_No

                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_Entry - 1).Color_A_No, dtIndex_Color(ptColor_Entry - 1).Color_R_No, dtIndex_Color(ptColor_Entry - 1).Color_G_No, dtIndex_Color(ptColor_Entry - 1).Color_B_No)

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

                ' Image_Number is a 1-based index into the table that Image_ID selects below; for
                ' example, Image_ID "F" with Image_Number 4 shows dtIcon_Folder(3).
                Dim ptImage_Number As Integer = dtIndex(dtIndex_Form_009_Entry - 1).Image_Number

                ' A Mente check mark ("C") overrides every other icon with image 9 from the main
                ' form's control image list.
                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Check

                    Case "C"

                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else

                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status

                            ' Status D shows image 7 from the control image list instead of the
                            ' entry's own icon.
                            Case "D"

                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)

                            Case Else

                                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Image_ID

                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image

                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image

                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image

                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image

                                    Case Else
                                        ' An unknown Image_ID clears the icon rather than keeping
                                        ' the previous one.
                                        Friend_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select

                End Select

            Case "N"

                ' Status N draws the shared placeholder from dtIndex_Not_Use: its text, colors,
                ' optional icon and alignment.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Check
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
            Case "Z"

                ' Status Z uses the same placeholder text, icon and alignment as N but the delete
                ' colors.
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_009_Entry - 1).Check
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

        ' The icon button's background marks the Anchor setting: gray for "A", black for anything
        ' else.
        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select


        ' Clears the icon button's text so only its background image is shown.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Shared by the form and both buttons, so hovering anywhere over the window expands it; in
    ''' Menu mode a used entry opens to its stored width, while N and Z entries keep their current
    ''' state.
    ''' </summary>
    Private Sub Friend_Index_009_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Me.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"

                If dtIndex(dtIndex_Form_009_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_009_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_009_Entry - 1).Width
                    dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"
                End If

            Case "Mente"

        End Select

    End Sub


    ''' <summary>
    ''' The button is disabled while the action runs and re-enabled afterwards; the action follows
    ''' dtIndex_Form_Proc_Mode.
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
    ''' Launches the entry's target according to its ID value; failures are shown next to the window
    ''' through Friend_Short_Msg_Form instead of being raised.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Dim ptProcess_Option As New ProcessStartInfo()

        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status

            Case "A", "H"

                Select Case dtIndex(dtIndex_Form_009_Entry - 1).ID

                    Case "F", "W"

                        ' dtOption_Select_29 = 0 opens folders in Friend_of_Filer.exe from the
                        ' program home directory, after saving the path as dtOption_Folder_01
                        ' through the registry module; any other value opens them in Explorer.
                        Select Case dtOption_Select_29
                            Case Is = 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_009_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ptProcess_Option.FileName = dcProgram_Home_Dir + "\Friend_of_Filer.exe"
                                ptProcess_Option.Arguments = "1 REG"

                                Try

                                    ' The history is updated only when Process.Start returns
                                    ' without an exception, because the update follows it inside
                                    ' the Try.
                                    Process.Start(ptProcess_Option)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_009_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    ' Messages are placed at the window's right edge, at Me.Left +
                                    ' Me.Width, with the same top.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else

                                Try

                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_009_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_009_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                        End Select

                    Case "C"

                        Try

                            ' This branch starts control.exe regardless of the stored path and
                            ' records no history.
                            Process.Start("control.exe")

                        Catch ex As Exception

                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" + vbCrLf + "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"

                        Try

                            ' The path is handed straight to Process.Start, so it opens with
                            ' whatever the shell associates with it.
                            Process.Start(dtIndex(dtIndex_Form_009_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(dtIndex_Form_009_Entry - 1).Path
                            Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"

                        Select Case dtIndex(dtIndex_Form_009_Entry - 1).Image_ID

                            Case "P"

                                ' Image_ID "P" opens the path with the program stored in
                                ' dtParg_Icon at the entry's 1-based Image_Number; the quotes keep
                                ' a path containing spaces a single argument.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_009_Entry - 1).Image_Number

                                ptProcess_Option.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptProcess_Option.Arguments = """" + dtIndex(dtIndex_Form_009_Entry - 1).Path + """"

                                Try

                                    Process.Start(ptProcess_Option)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_009_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else

                                Try

                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_009_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_009_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                End Select

            ' Status D and the N or Z statuses only show a message; nothing is started.
            Case "D"

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case "N", "Z"

                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" + vbCrLf + "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Every Menu click, whether or not a launch succeeded, collapses the window and asks
        ' Friend_Menu_Form to close the index.
        Me.Width = 24
        dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C"

        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a single space, then redraws so the check icon
    ''' appears or disappears at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If dtIndex(dtIndex_Form_009_Entry - 1).Check = "C" Then

            dtIndex(dtIndex_Form_009_Entry - 1).Check = " "

        Else
            dtIndex(dtIndex_Form_009_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the icon button toggles the window between collapsed (24 pixels) and open
    ''' (stored width); in Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"

                If dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_009_Entry - 1).Width
                    dtIndex(dtIndex_Form_009_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_009_Entry - 1).Mode = "C"
                End If

            Case "Mente"
        End Select

    End Sub
    ''' <summary>
    ''' Right-click in Menu mode opens the property view for used entries only; in Mente mode it
    ''' always goes to the update procedure, which rejects unused entries itself.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_009_Entry - 1).Status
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
    ''' Hands the entry and its captions to Friend_Mente_Index_Update_Form through shared globals,
    ''' and the window's bounds let the dialog place itself beside this window.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If dtIndex(dtIndex_Form_009_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_009_Entry - 1).Status = "Z" Then

            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" + vbCrLf + "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else

            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width

            dtIndex_Update = dtIndex(dtIndex_Form_009_Entry - 1)
            dtButton_Edit = ptButton_Index

            Friend_Mente_Index_Update_Form.ShowDialog()
            ' The dialog is shown modally, so its result in dtUpdate_Form_Return is ready when
            ' ShowDialog returns.
            Friend_Mente_Index_Update_Form.Dispose()

            ' Only the return value "N" writes the edited entry and captions back and asks
            ' Folder_Mente_Form to close the index; any other result discards the edit.
            If dtUpdate_Form_Return = "N" Then

                dtIndex(dtIndex_Form_009_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit

                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

            End If

        End If

    End Sub
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        ' The property form is shown non-modally and reads the entry from dtIndex_Property, so the
        ' global is set first.
        dtIndex_Property = dtIndex(dtIndex_Form_009_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-system drops get the Copy effect; for any other data the effect stays None and
        ' the drop is refused.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then

            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        ' Stops a pending timer so an earlier drop that has not been processed yet is replaced by
        ' this one.
        Friend_Drop_Timer_009.Stop()
        Friend_Drop_Timer_009.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then

            Dim ptDropped_Path() As String = e.Data.GetData(DataFormats.FileDrop)

            For Each ptPath As String In ptDropped_Path

                ' Paths that are neither an existing folder (Mode "P") nor an existing file (Mode
                ' "F") are skipped and not counted.
                If System.IO.Directory.Exists(ptPath) Then

                    dtDrop_Index_Use_Entry += 1

                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptPath

                ElseIf System.IO.File.Exists(ptPath) Then

                    dtDrop_Index_Use_Entry += 1

                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptPath

                End If

                ' Scanning stops at the second valid path, with status "O"; for example, dropping
                ' three files records the first two and sets the count to 2.
                If dtDrop_Index_Use_Entry > 1 Then

                    dtDrop_Index_Status = "O"

                    Exit For

                End If

            Next

            e.Effect = DragDropEffects.Copy
        End If

        ' The drop is processed in the timer tick 500 ms later, outside the drag-and-drop event.
        Friend_Drop_Timer_009.Interval = 500
        Friend_Drop_Timer_009.Enabled = True

    End Sub

    ''' <summary>
    ''' One-shot: the timer stops itself first, so each drop is processed once.
    ''' </summary>
    Private Sub Friend_Drop_Timer_009_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_009.Tick

        Friend_Drop_Timer_009.Stop()
        Friend_Drop_Timer_009.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then

            ' The count is forced to 1, so only the first recorded path becomes an index entry,
            ' even when two were collected.
            dtDrop_Index_Use_Entry = 1

            Call Friend_Module_Master_Index_Height_Size_Make()

            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                ' Each new entry is built through dtIndex_Param: the dropped path goes in, the two
                ' module calls fill it, and the result is copied back into dtIndex_Drop.
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next

            ' The new entry replaces this slot entirely; only the Anchor setting carries over as
            ' "A", and any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_009_Entry - 1).Anchor

                Case "A"
                    dtIndex(dtIndex_Form_009_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_009_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_009_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_009_Entry - 1).Anchor = "N"

            End Select

            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else

            ' Reached when no dropped path was an existing file or folder; the message sits 36
            ' pixels to the right of the window's left edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If

    End Sub
End Class
