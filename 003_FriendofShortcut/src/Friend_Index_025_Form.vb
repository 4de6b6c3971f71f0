' Shows one entry of the shared dtIndex table as a form holding a text button and an image button,
' placed and sized from the entry's stored bounds. Load and Friend_Index_025_Control read shared
' mode values and either collapse the form to 24 pixels wide or restore the stored width,
' recording "C" or "O" in the entry's Mode. Friend_Image_SetUP builds the button text, font,
' colors and icon from the entry's Status and fields, and is rerun whenever those change. In
' "Menu" mode a click starts the entry's path, then collapses the form and asks the menu form to
' close its indexes. In "Mente" mode a click toggles the entry's check mark, a right click opens a
' modal update dialog, and a file or folder drop is held until a 500 ms timer tick turns it into a
' new index entry.
Imports System.IO

Public Class Friend_Index_025_Form
    ''' <summary>
    ''' One-based position of this form's button record in dtButton_Index, so Load reads element 24.
    ''' It is separate from dtIndex_Form_025_Entry, which selects the dtIndex entry.
    ''' </summary>
    Private ptButton_Entry As Short = 25
    ''' <summary>
    ''' Button record read from dtButton_Index at load. Its Button_01 to Button_04 lines make up the
    ''' button text. It is replaced with dtButton_Edit when the update dialog returns "N".
    ''' </summary>
    Private ptButton_Index As Dummy_Button
    '----------------------------------------------------------------------------------------
    'Friend_Index_025_Form                           Friend_Index_Form.Load Proc
    '----------------------------------------------------------------------------------------
    Private Sub Friend_Index_025_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        '----- Form Setup -----
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '----- Form      位置設定 -----
        Me.Top = dtIndex(dtIndex_Form_025_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_025_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_025_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_025_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_025_Proc"
        '----------------------------------------------------------------------------------------
        '    ユーザー設定値入力処理
        '----------------------------------------------------------------------------------------
        '----- Index Button Default Setup -----
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        '----------------------------------------------------------------------------------------
        '    イメージの選択
        Friend_Image_SetUP()
        '----------------------------------------------------------------------------------------
        '    一覧表示の作成
        Select Case dtIndex_Form_025_Mode
            ' Mode "O" keeps the stored width. Statuses "N" and "Z" (the entries drawn from
            ' dtIndex_Not_Use in Friend_Image_SetUP) also depend on the proc mode. Every other
            ' Status is simply marked open.
            Case "O"
                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode no entry accepts drops. dtOption_Select_49 decides
                                ' whether unused entries start open (0) or collapsed (1). Any
                                ' other option value leaves both width and Mode as they were.
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                                    Case 1
                                        ' 24 is the collapsed width used in every collapse path of
                                        ' this form. Restoring means copying Width back from the
                                        ' dtIndex entry.
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C"
                                    Case Else
                                End Select
                            ' In Mente mode only an "N" entry takes drops, while a "Z" entry does
                            ' not. Both are marked open.
                            Case "Mente"
                                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                                    Case "N"
                                        Friend_Index_Button.AllowDrop = True
                                    Case Else
                                        Friend_Index_Button.AllowDrop = False
                                End Select
                                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                            ' Any other proc mode changes neither AllowDrop nor Mode.
                            Case Else
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                End Select
            ' "C" collapses the form whatever the entry's Status is.
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C"
            ' Any other mode value keeps the stored bounds and leaves Mode untouched.
            Case Else
        End Select
    End Sub
    '----------------------------------------------------------------------------------------
    'Friend_Index_025_Control                         Dummy_Form_Control Call
    '----------------------------------------------------------------------------------------
    Public Sub Friend_Index_025_Control()

        ' Runs the command held in dtIndex_Form_025_Mode. The stored bounds are reapplied first,
        ' so every command, including "P", "Q" and unknown ones, starts from the full stored size.
        Me.Top = dtIndex(dtIndex_Form_025_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_025_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_025_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_025_Entry - 1).Height
        Select Case dtIndex_Form_025_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_025_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                    Case "N", "Z"
                        ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                            Case "N"
                                Friend_Index_Button.AllowDrop = True
                            Case Else
                                Friend_Index_Button.AllowDrop = False
                        End Select

                        ' Order matters here. The Status check above sets AllowDrop first, and the
                        ' Menu branch then turns it off, so an "N" entry keeps drops only when the
                        ' proc mode is not Menu.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C"
                                    Case Else
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                            Case Else
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                End Select
            ' "S" only repaints the text button in the selection colors. A later "R" command
            ' rebuilds the normal colors through Friend_Image_SetUP.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C"
            ' "E" marks the entry open and then raises the button's Click handler. In Menu mode
            ' that handler starts the entry and collapses the form back to "C".
            Case "E"
                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            ' Mode "T" is written into the shared entry before the form closes, so the record
            ' still shows the termination after this form is gone.
            Case "T"
                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            ' "P" and "Q" need nothing beyond the bounds reset at the top of this method.
            Case "P", "Q"
            Case Else
        End Select
    End Sub
    '----------------------------------------------------------------------------------------
    'Friend_Image_SetUP                        Friend_Index_SetUP_25,26,27,28,29 Only Call
    '----------------------------------------------------------------------------------------
    Private Sub Friend_Image_SetUP()
        ' Rebuilds everything drawn on both buttons from the current dtIndex entry. Load, the "R"
        ' command and the Mente click each call it, so it must fully overwrite text, colors and
        ' images for the Statuses it handles.
        Dim ptColor_No As Integer
        Dim ptImage_Number As Integer
        Dim ptFont As Font = Friend_Index_Button.Font
        Dim ptImage_Font As Font = Friend_Index_Image_Button.Font
        ' dtOption_Select_25 chooses a bold size of 9, 9.5 or 10 points. An out-of-range value is
        ' reset to 0 in the shared option itself, so later calls also get 9 points.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptFont.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button's font size is fixed at 5.25 points. Its text is cleared at the end of
        ' this method in any case.
        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' Both fonts are always replaced above, so these reference tests are true and the previous
        ' Font objects are released. The tests keep the font now in use from being disposed.
        If ptFont IsNot Friend_Index_Button.Font Then ptFont.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        '----------------------------------------------------------------------------------------
        '    Button,Dir_Button              Text     Back Color     Font Color 作成処理
        '----------------------------------------------------------------------------------------
        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
            ' Statuses "A", "D" and "H" show the entry's own button text and icon. "N" and "Z"
            ' show the shared dtIndex_Not_Use text. Any other Status skips this whole block, so
            ' text, colors and icon stay as they were.
            Case "A", "D", "H"
                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 &
                                                                   ControlChars.CrLf &
                                                                   ptButton_Index.Button_02
                    ' Type "M" adds at most one extra line, and Fuka_Line "Y" takes priority over
                    ' Comment_Line. With both set to "Y", the text is Button_01, Button_02 and
                    ' Button_04, and Button_03 is dropped.
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 &
                                                                   ControlChars.CrLf &
                                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                                   ControlChars.CrLf &
                                                                   ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           ControlChars.CrLf &
                                                           ptButton_Index.Button_04
                        End Select
                    ' Types "L" and "X" build text the same way and can add both extra lines,
                    ' Button_04 before Button_03. With both flags "Y" this gives four
                    ' CrLf-separated lines. Any Index_Type other than S, M, L or X leaves the
                    ' previous text in place.
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 &
                                                   ControlChars.CrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           ControlChars.CrLf &
                                                           ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           ControlChars.CrLf &
                                                           ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 &
                                                   ControlChars.CrLf &
                                                   ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           ControlChars.CrLf &
                                                           ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text &
                                                           ControlChars.CrLf &
                                                           ptButton_Index.Button_03
                        End Select
                End Select

                ' Colors depend on Status. Only "A" uses the entry's Color_Mode, while "H" and "D"
                ' use fixed option colors.
                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Color_Mode
                            Case "N"
                                ' IDs "F" and "W" use the folder colors, and "C", "U" and "L"
                                ' share the shortcut colors. Every other ID uses the file colors.
                                ' These ID groups match the launch branches of the Menu click.
                                Select Case dtIndex(dtIndex_Form_025_Entry - 1).ID
                                    Case "F", "W"
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "C", "U", "L"
                                        Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Color numbers are one-based indexes into dtIndex_Color. For
                                ' example, Color_B_No 3 builds the back color from
                                ' dtIndex_Color(2) in A, R, G, B order. A number of 0 skips the
                                ' assignment and leaves the previous color.
                                If dtIndex(dtIndex_Form_025_Entry - 1).Color_B_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_025_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_R_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_G_No,
                                                                                   dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_025_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_025_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No,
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

                '----------------------------------------------------------------------------------------
                '   LargeImageList から イメージ選択
                '----------------------------------------------------------------------------------------

                ptImage_Number = dtIndex(dtIndex_Form_025_Entry - 1).Image_Number
                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Image_ID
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
            ' An "N" entry takes text, colors, optional icon and alignment from the shared
            ' dtIndex_Not_Use record. The check mark still overrides the icon, and Index_Icon_Mode
            ' "S" shows the shared icon, while any other mode shows none.
            Case "N"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                '----------------------------------------------------------------------------------------
                '   LargeImageList から イメージ選択
                '----------------------------------------------------------------------------------------

                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select

                'TextAlign の設定
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
            ' A "Z" entry uses the same shared text, icon and alignment as "N", but with the
            ' delete colors.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                '----------------------------------------------------------------------------------------
                '   LargeImageList から イメージ選択
                '----------------------------------------------------------------------------------------

                Select Case dtIndex(dtIndex_Form_025_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select

                'TextAlign の設定
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                    Case Else
                        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End Select
        End Select

        '----------------------------------------------------------------------------------------
        '    Anchor          Back Color 設定
        '----------------------------------------------------------------------------------------
        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Handles the form and both buttons. In Menu mode, hovering expands a used entry to its stored
    ''' width and marks it open. "N" and "Z" entries return early so they never expand on hover, and
    ''' Mente mode does nothing.
    ''' </summary>
    Private Sub Friend_Index_025_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                '----------------------------------------------------------------------------------------
                '   選択枠    全表示処理
                '----------------------------------------------------------------------------------------
                'エントリは"N"or"Z"であるか
                'エントリは"N"or"Z"である場合、 Exit Sub()
                If dtIndex(dtIndex_Form_025_Entry - 1).Status = "N" _
                    Or dtIndex(dtIndex_Form_025_Entry - 1).Status = "Z" Then
                    Exit Sub
                End If
                Me.Width = dtIndex(dtIndex_Form_025_Entry - 1).Width
                dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
            Case "Mente"
            Case Else
        End Select

    End Sub

    '----------------------------------------------------------------------------------------
    'Friend_Index_Button_Click                            Friend_Index_Button Click Proc
    '----------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button is disabled while the handler runs and re-enabled afterwards, whichever proc
        ' mode ran.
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
    ''' Starts the entry according to its Status and ID. Every start that does not throw records the
    ''' path in the history, and a start that throws shows a short message instead. Whatever branch
    ''' runs, the form then collapses and the menu form is asked to close its indexes.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        '----- Friend_Index_Button_Click Proc -----
        Dim ptInfo As New System.Diagnostics.ProcessStartInfo()
        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_025_Entry - 1).ID
                    Case "F", "W"
                        ' dtOption_Select_29 0 opens folders through Friend_of_Filer.exe in the
                        ' program home directory, and any other value opens them in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                ' The folder path is stored and saved through the registry helper
                                ' before the launch, so the saved value is already in place when
                                ' the program starts.
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_025_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                '----- Prog_Friend_of_Filer 呼び出し処置 -----
                                ptInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptInfo.Arguments = "1 REG"
                                Try
                                    ' The history update runs only if Process.Start returns
                                    ' without throwing. The catch skips it.
                                    Call System.Diagnostics.Process.Start(ptInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_025_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Messages are placed level with the form's top and just past
                                    ' its right edge (Left + Width).
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_025_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_025_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                                                   "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' ID "C" opens the control panel and records no history.
                    Case "C"
                        Try
                            Call System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & ControlChars.CrLf &
                                        "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For IDs "L" and "U" the entry's path itself is passed to Process.Start.
                    Case "L", "U"
                        Try
                            Call System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_025_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_025_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                                        "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For ID "D", an Image_ID of "P" starts the program stored in dtParg_Icon at
                    ' the one-based Image_Number. The entry's path is its argument and is wrapped
                    ' in double quotes so a path with spaces arrives as one argument.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_025_Entry - 1).Image_ID
                            Case "P"
                                '----- Option Parg_icon.exe -----
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_025_Entry - 1).Image_Number
                                ptInfo.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptInfo.Arguments = """" & dtIndex(dtIndex_Form_025_Entry - 1).Path & """"
                                Try
                                    Call System.Diagnostics.Process.Start(ptInfo)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_025_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Call System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_025_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_025_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry and an unused ("N" or "Z") entry show only a 300-wide message. An
            ' "A" or "H" entry whose ID matches no branch starts nothing. All of them still
            ' collapse below.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                    "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & ControlChars.CrLf &
                    "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Collapse and close request run after every branch, including failed starts and the
        ' message cases.
        Me.Width = 24
        dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles the check mark. "C" becomes a single space, and any other value, empty included,
    ''' becomes "C". The display is then rebuilt so the check icon appears or disappears.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        '----- Friend_Index_Button_Click Proc -----
        If dtIndex(dtIndex_Form_025_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_025_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_025_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP() '    Text     Back Color     Font Color 作成処理
    End Sub


    '----------------------------------------------------------------------------------------
    'Friend_Index_Image_Button_Click                 Friend_Index_Image_Button Click Proc
    '----------------------------------------------------------------------------------------
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' The image button toggles width only in Menu mode. Mente and every other mode exit at
        ' once.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
            Case "Mente"
                Exit Sub
            Case Else
                Exit Sub
        End Select
        '----- Friend_Index_Image_Button_Click Proc -----
        If dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C" Then
            '----- Form Con Open -----
            Me.Width = dtIndex(dtIndex_Form_025_Entry - 1).Width
            dtIndex(dtIndex_Form_025_Entry - 1).Mode = "O"
        Else
            '----- Form Con Close -----
            Me.Width = 24
            dtIndex(dtIndex_Form_025_Entry - 1).Mode = "C"
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    'Friend_Index_Button_MouseDown                   Friend_Index_Button MouseDown Proc
    'Right Click Mode     Friend_Function_Form_Update_Index.vb Call
    'Click                Properties_Message  .vb Call
    '----------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        '----- Friend_Index_Button_MouseDown Mode -----
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_025_Entry - 1).Status
                        Case "N", "Z"
                            Exit Sub
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                            Exit Sub
                    End Select
                Case "Mente"
                Case Else
                    Exit Sub
            End Select
            Call Friend_Index_Button_Right_Clock_Proc()
        End If
    End Sub
    '----------------------------------------------------------------------------------------
    'Friend_Index_Button_Right_Clock_Proc            Friend_Index_Button MouseDown Proc
    'Right Click Proc     Friend_Function_Form_Update_Index.vb Call
    '----------------------------------------------------------------------------------------
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        '----- Friend_Index_Button_MouseDown Right Clock Proc -----
        'エントリは"N"or"Z"であるか
        'エントリは"N"or"Z"である場合、 Exit Sub()
        If dtIndex(dtIndex_Form_025_Entry - 1).Status = "N" _
            Or dtIndex(dtIndex_Form_025_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & ControlChars.CrLf &
                "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If
        '    Form_Mente_Update_Index.vb                Call
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width
        dtIndex_Update = dtIndex(dtIndex_Form_025_Entry - 1)
        dtButton_Edit = ptButton_Index
        ' The dialog is modal, so the return value below is read only after it closes. Because it
        ' is the default form instance, disposing it lets the next access create a fresh one.
        Friend_Mente_Index_Update_Form.ShowDialog()
        Friend_Mente_Index_Update_Form.Dispose()
        ' Only return "N" writes the edited entry and button record back and asks the
        ' Folder_Mente_Form to close its indexes. Any other return discards the edits.
        Select Case dtUpdate_Form_Return
            Case "N"
                dtIndex(dtIndex_Form_025_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' The entry is placed in dtIndex_Property before the property form is shown without blocking.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        'Properties_Message.VB     MsgBox Proc
        dtIndex_Property = dtIndex(dtIndex_Form_025_Entry - 1)
        Friend_Property_Messge_Form.Show()
    End Sub

    '---------------------------------------------------------------------------------------------
    'Index Ditail Drop Setup(Index Ditail Drop Make Proc)
    '---------------------------------------------------------------------------------------------

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        '----- Friend_Index_Button_DragEnter -----
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Collects dropped paths into dtDrop_Path and leaves the indexing work to the timer tick,
    ''' which runs after this handler has returned.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        '----- Friend_Index_Button_DragDrop -----
        Friend_Drop_Timer_025.Stop()
        Friend_Drop_Timer_025.Enabled = False
        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim ptOrgFilename() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim ptFiles As String
            ' Folders are stored with Mode "P", existing files with "F", and names that exist as
            ' neither are skipped. Counting stops at the second accepted item and sets status "O".
            ' For example, a drop of a folder, a missing file and a file fills two slots, and then
            ' the loop ends.
            For Each ptFiles In ptOrgFilename
                If Directory.Exists(ptFiles) Then
                    dtDrop_Index_Use_Entry += 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFiles
                Else
                    If File.Exists(ptFiles) Then
                        dtDrop_Index_Use_Entry += 1
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = ptFiles
                    End If
                End If
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            e.Effect = DragDropEffects.Copy
        End If
        ' The timer is restarted even when nothing was accepted, so the tick can report that there
        ' is nothing to register.
        Friend_Drop_Timer_025.Interval = 500
        Friend_Drop_Timer_025.Enabled = True
    End Sub

    ''' <summary>
    ''' Turns the collected drop into this entry's new index data, once per drop.
    ''' </summary>
    Private Sub Friend_Drop_Timer_025_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_025.Tick

        'Comment_Line_Add
        Friend_Drop_Timer_025.Stop()
        Friend_Drop_Timer_025.Enabled = False
        If dtDrop_Index_Use_Entry > 0 Then
            ' The count is forced to 1, so only the first collected path is indexed even when two
            ' were accepted.
            dtDrop_Index_Use_Entry = 1		'	処理件数は一件
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                ' The dropped path goes into dtIndex_Drop and through dtIndex_Param to the module
                ' routines, and the result is copied back into dtIndex_Drop.
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                '    各エントリ User_Index_Module.vb                Call  For Comment_Line_Add
                '最も注意を要する処理です。重要なポイントは
                '1)インデックスの使用の有無・・有       インデックスの処理終了
                '                            無       次のステップ
                '2)高さの判断から、枠の幅の算定・・インデックス・ボタンの中味
                '                                 ディレクトリの中味
                '    前の各ボタンの単位に移動して判断をおこない、インデックス単位の一覧を作成で解決をめざす。
                Call Friend_Module_New_Index_Make()        '   各エントリの変更は完了します。Friend_Index_Button.Click で表示します。
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next

            ' The new data replaces this entry completely except for Anchor. "A" is kept, and any
            ' other value becomes "N".
            Select Case dtIndex(dtIndex_Form_025_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_025_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_025_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_025_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_025_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = Me.Top
            ' This message sits 36 pixels right of the form's left edge, not past its right edge
            ' like the other messages.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

    End Sub

End Class
