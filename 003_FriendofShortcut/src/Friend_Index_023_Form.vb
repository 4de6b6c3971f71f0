' Drives one floating index tab: the form takes its position and size from the shared dtIndex
' record selected by dtIndex_Form_023_Entry, and its caption lines from dtButton_Index entry 23.
' Load and the public Control method read shared mode flags and either show the tab at its
' recorded width or collapse it to 24 pixels, writing "O" or "C" back into the record's Mode.
' Friend_Image_SetUP paints fonts, captions, colors and the icon from the record, and it runs
' again after each change. In Menu mode a click launches the registered target, collapses the tab
' and asks the menu form to close. In Mente mode a click toggles the Check mark and a right-click
' opens the edit dialog; a dropped file or folder is buffered in shared fields and turned into a
' new entry on a 500 ms timer tick.
Imports System.IO

Public Class Friend_Index_023_Form
    ''' <summary>
    ''' Fixed 1-based position of this tab's caption set in dtButton_Index; Load subtracts 1 from it
    ''' to read that set.
    ''' </summary>
    Dim ptButton_Entry As Short = 23
    ''' <summary>
    ''' Working copy of this tab's caption lines: Friend_Image_SetUP reads Button_01 to Button_04
    ''' from it, and a confirmed edit dialog replaces it.
    ''' </summary>
    Dim ptButton_Index As Dummy_Button


    Private Sub Friend_Index_023_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' dtIndex_Form_023_Entry is 1-based, hence the - 1 on every dtIndex access in this form.
        Me.Top = dtIndex(dtIndex_Form_023_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_023_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_023_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_023_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_023_Proc"

        ' Must be set before Friend_Image_SetUP, which builds the caption text from
        ' ptButton_Index.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ' Width 24 is the collapsed strip, and the record's Mode is kept in step with the width so
        ' that other handlers can tell an open tab ("O") from a collapsed one ("C"). A mode other
        ' than "C" or "O" keeps the recorded width and leaves Mode unchanged.
        Select Case dtIndex_Form_023_Mode

            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_023_Entry - 1).Mode = "C"

            Case "O"
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status

                    ' For "N" and "Z" entries the outcome depends on the process mode. In Menu
                    ' they never accept drops and follow option 49: 0 opens the tab, 1 collapses
                    ' it, and any other value leaves Mode unchanged. In Mente they stay open and
                    ' only "N" accepts drops.
                    Case "N", "Z"

                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Friend_Index_Button.AllowDrop = False

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "C"

                                End Select

                            Case "Mente"

                                If dtIndex(dtIndex_Form_023_Entry - 1).Status = "N" Then
                                    Friend_Index_Button.AllowDrop = True

                                Else
                                    Friend_Index_Button.AllowDrop = False

                                End If

                                dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                        End Select

                    ' Every other status opens at full width and leaves AllowDrop as it is.
                    Case Else
                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Acts on the one-letter command in dtIndex_Form_023_Mode after restoring the recorded bounds.
    ''' For example, "C" narrows the form to 24 and records Mode "C", while "T" records "T" and then
    ''' closes and disposes the form, so the form must not be used after that command.
    ''' </summary>
    Public Sub Friend_Index_023_Control()
        Me.Top = dtIndex(dtIndex_Form_023_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_023_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_023_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_023_Entry - 1).Height

        Select Case dtIndex_Form_023_Mode

            Case "O"
                Me.Width = dtIndex(dtIndex_Form_023_Entry - 1).Width

                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status

                    ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                    Case "N", "Z"

                        If dtIndex(dtIndex_Form_023_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Friend_Index_Button.AllowDrop = True

                        Else
                            Friend_Index_Button.AllowDrop = False

                        End If

                        ' Same option-49 rule as in Load: in Menu, 0 keeps the tab open, 1
                        ' collapses it, and any other value only leaves it at full width.
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "C"

                                End Select

                            Case "Mente"
                                dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                        End Select

                    Case Else
                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                End Select

            ' Only recolors the caption button as selected; the next Friend_Image_SetUP call
            ' overwrites these colors from the record.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                ' Repaints the captions, colors and icon from the current record, without changing
                ' Mode.
                Call Friend_Image_SetUP()

            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_023_Entry - 1).Mode = "C"

            ' Opens the record and then raises the caption button's Click, so the same Menu or
            ' Mente processing runs as for a real click. In Menu mode that processing ends by
            ' collapsing the tab again.
            Case "E"
                dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                dtIndex(dtIndex_Form_023_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()

            ' "P" and "Q" get only the bounds reset done above.
            Case "P", "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Status "A", "D" and "H" entries get built captions, palette colors and an icon chosen by
    ''' type. "N" and "Z" entries get the shared dtIndex_Not_Use text and icon. Any other status
    ''' keeps the button's current text, colors and icon. The anchor color and the empty icon text
    ''' are applied in every case.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptButton_Color_No As Integer
        Dim ptIndex_Icon_Entry As Integer
        Dim ptButton_Font As Font = Me.Friend_Index_Button.Font
        Dim ptImage_Font As Font = Me.Friend_Index_Image_Button.Font

        ' Option 25 picks the caption size, always bold: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10
        ' pt. An out-of-range value such as 5 is written back to the shared option as 0 and gets 9
        ' pt.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The icon button gets a fixed 5.25 pt font in its existing family.
        Friend_Index_Image_Button.Font = New Font(ptImage_Font.FontFamily, 5.25)
        ' The old Font objects were captured before they were replaced and are disposed once the
        ' controls hold the new ones, so repeated repaints do not leave font handles behind.
        If ptButton_Font IsNot Friend_Index_Button.Font Then ptButton_Font.Dispose()
        If ptImage_Font IsNot Friend_Index_Image_Button.Font Then ptImage_Font.Dispose()

        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status

            Case "A", "D", "H"

                ' Every index type starts with Button_01 and Button_02 on two lines, and extra
                ' lines depend on the type. Example: type "L" with Fuka_Line "Y" and Comment_Line
                ' "Y" gets four lines, 01, 02, 04, 03. Type "M" with the same flags gets only 01,
                ' 02, 04, because "M" adds Button_03 only when Fuka_Line is "N". An unknown type
                ' keeps the previous text.
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Fuka_Line
                            Case "N"

                                If dtIndex(dtIndex_Form_023_Entry - 1).Comment_Line = "Y" Then
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                                End If

                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select

                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                        If dtIndex(dtIndex_Form_023_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04

                        End If

                        If dtIndex(dtIndex_Form_023_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                        End If

                    ' "X" builds the same lines as "L".
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02

                        If dtIndex(dtIndex_Form_023_Entry - 1).Fuka_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04

                        End If

                        If dtIndex(dtIndex_Form_023_Entry - 1).Comment_Line = "Y" Then
                            Friend_Index_Button.Text = Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03

                        End If

                End Select

                'ボタンの色設定
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status

                    ' For active entries, Color_Mode "N" picks the folder, shortcut or file
                    ' palette by ID. "S" uses the record's own palette numbers. Any other
                    ' Color_Mode keeps the colors the button already has.
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Color_Mode
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_023_Entry - 1).ID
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

                                ' Color_B_No and Color_F_No are 1-based indexes into
                                ' dtIndex_Color, and 0 keeps the current color. Example:
                                ' Color_B_No = 3 reads dtIndex_Color(2) and builds the back color
                                ' from its A, R, G and B values.
                                If dtIndex(dtIndex_Form_023_Entry - 1).Color_B_No > 0 Then
                                    ptButton_Color_No = dtIndex(dtIndex_Form_023_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_A_No,
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_R_No,
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_G_No,
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_B_No
                                                            )
                                End If

                                If dtIndex(dtIndex_Form_023_Entry - 1).Color_F_No > 0 Then
                                    ptButton_Color_No = dtIndex(dtIndex_Form_023_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_A_No,
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_R_No,
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_G_No,
                                                            dtIndex_Color(ptButton_Color_No - 1).Color_B_No
                                                            )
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

                ' Image_Number is 1-based within whichever icon table Image_ID selects below.
                ptIndex_Icon_Entry = dtIndex(dtIndex_Form_023_Entry - 1).Image_Number

                ' Icon order: a Check of "C" shows image 9 of the main form's image list;
                ' otherwise a "D" status shows image 7; only then is the record's own icon used.
                ' An unknown Image_ID clears the icon.
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else

                        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)

                            Case Else

                                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptIndex_Icon_Entry - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptIndex_Icon_Entry - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(ptIndex_Icon_Entry - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptIndex_Icon_Entry - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select
                End Select


            ' For an unused entry, the text, colors and optional icon all come from the shared
            ' dtIndex_Not_Use settings. Icon mode "S" shows its stored image and any other mode
            ' shows none, but a Check of "C" still takes precedence.
            Case "N"

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)

                    Case Else

                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image

                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing

                        End If

                End Select

                ' Text mode "C" centers the placeholder text; any other value left-aligns it.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter

                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft

                End If

            ' "Z" is drawn like "N" except that it uses the delete colors instead of the
            ' unused-entry colors.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Check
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

        '常駐アンカーの色設定
        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Anchor
            ' Anchor "A" gives the icon button a gray background; every other value gives black.
            Case "A"
                Me.Friend_Index_Image_Button.BackColor = Color.Gray

            Case Else
                Me.Friend_Index_Image_Button.BackColor = Color.Black

        End Select

        Me.Friend_Index_Image_Button.Text = ""


    End Sub

    ''' <summary>
    ''' Hovering over the form or either button reopens a used entry in Menu mode. "N" and "Z"
    ''' entries stay as they are, and Mente mode ignores hovering. This handler only widens the tab;
    ''' collapsing happens through clicks or Control.
    ''' </summary>
    Private Sub Friend_Index_023_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_023_Entry - 1).Status = "N" Or
                   dtIndex(dtIndex_Form_023_Entry - 1).Status = "Z" Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_023_Entry - 1).Width
                    dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                End If

            Case "Mente"

        End Select

    End Sub

    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click

        ' The caption button stays disabled while the mode handler runs, so repeated clicks are
        ' ignored while a process starts or the tab redraws. It is re-enabled afterwards whichever
        ' branch ran.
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
    ''' Statuses "A" and "H" start the target according to ID, and an ID not listed starts nothing.
    ''' "D", "N" and "Z" only show a warning beside the tab. In every case the tab is collapsed
    ''' afterwards and the menu form is asked to close.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim ptProcess_Execute As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status
            Case "A", "H" '有効なインデックス

                'メイン処理
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).ID
                    Case "F", "W"    'フォルダ
                        ' When option 29 is 0, folders go to Friend_of_Filer.exe in the program
                        ' home directory. The path is first stored in dtOption_Folder_01 and saved
                        ' through the registry module, and then the filer starts with the
                        ' arguments "1 REG". Any other value opens the folder in Explorer instead.
                        Select Case dtOption_Select_29
                            Case 0
                                'アクセス情報の登録
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_023_Entry - 1).Path
                                ' Runs outside the Try, so the folder is stored even when the
                                ' filer then fails to start.
                                Call Friend_Module_Registry_Sub_Folder_Save(
                                   )


                                'リクエストのパラメーター作成
                                ptProcess_Execute.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptProcess_Execute.Arguments = "1 REG"

                                'プロセスの起動
                                Try
                                    ' History is updated only after Process.Start returns, so a
                                    ' failed start adds no history entry; the other launch
                                    ' branches work the same way.
                                    Call System.Diagnostics.Process.Start(ptProcess_Execute)

                                    'History_Recの作成
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_023_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    ' The warning's top is set to the tab's top and its left to
                                    ' the tab's right edge before Friend_Short_Msg_Control is
                                    ' called; each warning below repeats this pattern.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                            Case Else

                                Try
                                    System.Diagnostics.Process.Start(
                                        "EXPLORER.EXE",
                                        dtIndex(dtIndex_Form_023_Entry - 1).Path
                                        )

                                    'History_Recの作成
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_023_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception

                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                                End Try

                        End Select

                    ' Control Panel starts without a path and is not added to history.
                    Case "C"    'コントロールパネル
                        Try
                            System.Diagnostics.Process.Start(
                                "control.exe"
                                )

                        Catch ex As Exception

                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbCrLf &
                                          "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    ' The stored path is passed straight to Process.Start, so the shell decides
                    ' which program runs it.
                    Case "L", "U"    'アプリケーション
                        Try
                            System.Diagnostics.Process.Start(
                                dtIndex(dtIndex_Form_023_Entry - 1).Path
                                )

                            'History_Recの作成
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_023_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    ' Documents with Image_ID "P" open with the program stored for that icon.
                    ' Image_Number selects the dtParg_Icon entry whose Path is the executable, and
                    ' the document path is wrapped in quotes so that a path with spaces stays a
                    ' single argument. Other documents go to Explorer.
                    Case "D" 'ドキュメントの処理
                        Select Case dtIndex(dtIndex_Form_023_Entry - 1).Image_ID
                            Case "P"    'パーソナル

                                ' dtParg_Icon_Entry is a shared field, so it still holds this
                                ' 1-based number after the launch.
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_023_Entry - 1).Image_Number
                                ptProcess_Execute.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptProcess_Execute.Arguments = """" & dtIndex(dtIndex_Form_023_Entry - 1).Path & """"


                                Try
                                    Call System.Diagnostics.Process.Start(ptProcess_Execute)

                                    'History_Recの作成
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_023_Entry - 1).Path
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
                                    System.Diagnostics.Process.Start(
                                        "EXPLORER.EXE",
                                        dtIndex(dtIndex_Form_023_Entry - 1).Path)


                                    'History_Recの作成
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_023_Entry - 1).Path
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

            ' A deleted entry is reported and never launched.
            Case "D"    '削除ステータス
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

            Case "N", "Z"    '未定義
                dtShort_Msg_Top = Me.Top
                ' Both unused statuses show the same warning.
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status
                    Case "N"
                        dtShort_Msg_Left = Me.Left + Me.Width
                        dtShort_Msg_Width = 300
                        dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                  "未登録のエントリです。"
                        Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                    Case "Z"
                        dtShort_Msg_Left = Me.Left + Me.Width
                        dtShort_Msg_Width = 300
                        dtShort_Msg = "*W ショートカットの実行" & vbCrLf &
                                  "未登録のエントリです。"
                        Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End Select
        End Select

        ' The collapse and the close request run after every status, including a failed start.
        Me.Width = 24
        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "C"

        Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' In Mente mode a click marks or unmarks the entry: Check switches between "C" and a single
    ''' space, and the repaint shows or removes the check image. Any value other than "C" counts as
    ''' unmarked, so the first click on such a record sets "C".
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()


        If dtIndex(dtIndex_Form_023_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_023_Entry - 1).Check = " "

        Else
            dtIndex(dtIndex_Form_023_Entry - 1).Check = "C"

        End If

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode the icon strip toggles the tab: a record in Mode "C" opens to its recorded
    ''' width, and any other Mode collapses to 24. Mente mode ignores the click.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Select Case dtIndex(dtIndex_Form_023_Entry - 1).Mode
                    Case "C"
                        Me.Width = dtIndex(dtIndex_Form_023_Entry - 1).Width
                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "O"

                    Case Else
                        Me.Width = 24
                        dtIndex(dtIndex_Form_023_Entry - 1).Mode = "C"

                End Select

            Case "Mente"

        End Select

    End Sub

    ''' <summary>
    ''' Only the right button is handled here; left presses go through Click. In Menu mode a used
    ''' entry opens the property window and "N" or "Z" does nothing. In Mente mode every status goes
    ''' to the maintenance handler, which rejects "N" and "Z" there.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown


        If e.Button = MouseButtons.Right Then

            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"

                    Select Case dtIndex(dtIndex_Form_023_Entry - 1).Status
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
    ''' "N" and "Z" entries get a warning. Otherwise the tab's position, the record and its captions
    ''' are placed in shared fields, and the update dialog is shown and then disposed. Only a return
    ''' code of "N" copies the edited record and captions back into this slot and sends
    ''' Folder_Mente_Form its close request, as the drop path also does.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If dtIndex(dtIndex_Form_023_Entry - 1).Status = "N" Or
           dtIndex(dtIndex_Form_023_Entry - 1).Status = "Z" Then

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
            dtIndex_Update = dtIndex(dtIndex_Form_023_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes, so dtUpdate_Form_Return is read only
            ' after the user has finished.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_023_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit

                Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

            End If

        End If


    End Sub


    ''' <summary>
    ''' The record is placed in dtIndex_Property before the property form opens, and Show opens that
    ''' form modelessly, so this handler returns at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        dtIndex_Property = dtIndex(dtIndex_Form_023_Entry - 1)

        Friend_Property_Messge_Form.Show()

    End Sub

    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        ' Only file-system drops get the Copy effect; any other data keeps the default effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub


    ''' <summary>
    ''' Collects the dropped paths but does not register them. The drop timer is restarted, so
    ''' registration runs 500 ms later in the Tick handler, after this drop event has returned.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        ' Stopping a pending tick first means a second drop within 500 ms replaces the buffered
        ' paths instead of being processed as well.
        Friend_Drop_Timer_023.Stop()
        Friend_Drop_Timer_023.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim itemPaths As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Folders are stored with mode "P" and files with "F"; paths that are neither are
            ' skipped. The loop stops as soon as two usable paths are held and sets the status to
            ' "O". For example, dropping three files records the first two and leaves
            ' dtDrop_Index_Use_Entry at 2.
            For Each itemPath In itemPaths

                If Directory.Exists(itemPath) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = itemPath

                Else
                    If File.Exists(itemPath) Then
                        dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                        dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = itemPath

                    End If

                End If

                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For

                End If

            Next

            e.Effect = DragDropEffects.Copy

        End If

        Friend_Drop_Timer_023.Interval = 500
        Friend_Drop_Timer_023.Enabled = True

    End Sub

    ''' <summary>
    ''' Stopping and disabling the timer at once makes each drop produce a single tick.
    ''' </summary>
    Private Sub Friend_Drop_Timer_023_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_023.Tick

        Dim ptDrop_Use_Entry As Short

        Friend_Drop_Timer_023.Stop()
        Friend_Drop_Timer_023.Enabled = False

        ' Only the first recorded path is used: the count is forced to 1 even when two paths were
        ' collected.
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()

            ptDrop_Use_Entry = dtDrop_Index_Use_Entry

            ' With the count at 1 this loop runs once. The drop record is handed to the module
            ' routines through dtIndex_Param, and the result is read back from dtIndex_Param after
            ' they run.
            For dtDrop_Index_Entry = 1 To ptDrop_Use_Entry

                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next

            ' The new record replaces this slot but keeps the slot's anchoring: "A" stays "A", and
            ' any other value becomes "N".
            Select Case dtIndex(dtIndex_Form_023_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_023_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_023_Entry - 1).Anchor = "A"

                Case Else
                    dtIndex(dtIndex_Form_023_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_023_Entry - 1).Anchor = "N"

            End Select

            'インデックスフォームプロセスで自動リロードを行う。
            Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else

            ' With nothing usable dropped, the warning is placed 36 pixels right of the tab's left
            ' edge instead of at the form's right edge.
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If
    End Sub

End Class
