''' <summary>
''' Shows one index tab whose bounds, caption, colours and icon come from the shared entry
''' dtIndex(dtIndex_Form_006_Entry - 1) and the button text record dtButton_Index(5). Load and
''' Friend_Index_006_Control first copy the stored bounds, then act on the shared letter
''' dtIndex_Form_006_Mode: they either collapse the form to 24 pixels wide and write Mode "C", or
''' keep it at full width as "O". Friend_Image_SetUP is where text, colours and icon are painted,
''' and it runs again after each change. Clicks branch on dtIndex_Form_Proc_Mode: "Menu" launches
''' the entry's path and collapses the form, while "Mente" toggles a check mark or opens an update
''' dialog. Dropped files are collected, and a 500 ms timer later turns them into a replacement
''' entry.
''' </summary>
Public Class Friend_Index_006_Form

    ''' <summary>
    ''' One-based slot number into dtButton_Index, so the record used is dtButton_Index(5).
    ''' </summary>
    Private ptButton_Entry As Short = 6
    ''' <summary>
    ''' Holds the caption lines Button_01 to Button_04 that Friend_Image_SetUP reads. A confirmed
    ''' Mente update dialog replaces this record.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Applies the form colours and the stored bounds, resolves captions and images, then decides
    ''' whether the tab starts open or collapsed.
    ''' </summary>
    Private Sub Friend_Index_006_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Every access subtracts 1 because dtIndex_Form_006_Entry is one-based. A value of 0 would
        ' index -1 and throw.
        Me.Top = dtIndex(dtIndex_Form_006_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_006_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_006_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_006_Entry - 1).Height

        Me.Text = "Friend of Shortcut_Index_006_Proc"

        ' Must be set before Friend_Image_SetUP runs, because that method builds the caption from
        ' this record.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)

        Call Friend_Image_SetUP()

        ' Only "C" and "O" are handled here. Any other letter keeps the stored width and leaves
        ' the entry's Mode as it was.
        Select Case dtIndex_Form_006_Mode
            Case "C"
                ' 24 is the collapsed width used throughout this form. Mode "C" records the
                ' collapsed state so that MouseEnter and the image button can reopen the tab to
                ' the stored width.
                Me.Width = 24
                dtIndex(dtIndex_Form_006_Entry - 1).Mode = "C"
            Case "O"
                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
                    ' For statuses "N" and "Z" the opening state depends on the process mode. All
                    ' other statuses open at full width whatever the mode.
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"

                                ' In Menu mode these entries never accept drops.
                                Friend_Index_Button.AllowDrop = False
                                ' 0 keeps the tab open and 1 collapses it. Any other value matches
                                ' neither case, so the stored width stays and Mode is left
                                ' unchanged.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' Only an "N" entry takes drops in Mente mode; a "Z" entry does
                                ' not. Either way the tab stays open.
                                If CType(dtIndex(dtIndex_Form_006_Entry - 1).Status, String) = "N" Then
                                    Friend_Index_Button.AllowDrop = True
                                Else
                                    Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Re-reads the stored bounds on every call, so each mode letter acts on a freshly restored
    ''' size and position. "S" only recolours the button, and the highlight lasts until "R" or
    ''' another Friend_Image_SetUP call repaints it. "T" writes Mode "T" to the entry and then
    ''' closes and disposes the form, so no later call may use this instance.
    ''' </summary>
    Public Sub Friend_Index_006_Control()
        Me.Top = dtIndex(dtIndex_Form_006_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_006_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_006_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_006_Entry - 1).Height

        Select Case dtIndex_Form_006_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_006_Entry - 1).Width

                ' Unlike Load, AllowDrop is decided here in a single test covering both process
                ' modes, before the width is chosen.
                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
                    Case "N", "Z"
                        If CType(dtIndex(dtIndex_Form_006_Entry - 1).Status, String) = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            ' As in Load, only an "N" entry takes drops, and only in Mente mode.
                            Friend_Index_Button.AllowDrop = True
                        Else
                            Friend_Index_Button.AllowDrop = False
                        End If

                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"

                                ' Same choice as in Load: 0 keeps the tab open, 1 collapses it,
                                ' and other values leave the width and Mode unchanged.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"

                                dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                End Select

            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_006_Entry - 1).Mode = "C"
            Case "E"
                dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                ' Mode is set to "O" first, then PerformClick runs Friend_Index_Button_Click. In
                ' Menu mode that launches the entry and collapses the tab again.
                Friend_Index_Button.PerformClick()
            Case "T"
                dtIndex(dtIndex_Form_006_Entry - 1).Mode = "T"
                Me.Close()
                Me.Dispose()
            ' "P" and "Q" do nothing beyond the bounds already re-applied above.
            Case "P", "Q"
        End Select

    End Sub

    ''' <summary>
    ''' Sets the fonts, then fills the caption, colours and icon according to the entry's Status,
    ''' and finally colours the image button by Anchor. Statuses other than A, D, H, N and Z keep
    ''' their previous text, colours and icon; only the anchor colour is updated for them.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim Inx As Integer
        Dim temp_Button_Font As Font
        Dim temp_Image_Font As Font

        '設定されたフォントに設定を行う
        temp_Button_Font = Friend_Index_Button.Font

        ' The option maps to a bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt. Any
        ' other value, for example 7, is written back to the shared option as 0 and uses 9 pt.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New System.Drawing.Font(temp_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New System.Drawing.Font(temp_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New System.Drawing.Font(temp_Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New System.Drawing.Font(temp_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        temp_Image_Font = Friend_Index_Image_Button.Font
        Friend_Index_Image_Button.Font = New System.Drawing.Font(temp_Image_Font.FontFamily, 5.25)
        ' The replaced Font objects are released here, so repeated repaints (each Mente click,
        ' each "R") do not keep old fonts alive. The reference check keeps a font from being
        ' disposed while the button still uses it.
        If temp_Button_Font IsNot Friend_Index_Button.Font Then temp_Button_Font.Dispose()
        If temp_Image_Font IsNot Friend_Index_Image_Button.Font Then temp_Image_Font.Dispose()

        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
            Case "A", "D", "H"

                ' Index_Type sets the number of caption lines. "S" has two lines. "M" has two
                ' lines plus at most one more. "L" and "X" have up to four lines, with Button_04
                ' placed before Button_03. An unknown type leaves the previous text.
                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Index_Type
                    Case "S"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine & ptButton_Index.Button_02
                    Case "M"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine _
                                                   & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Comment_Line
                                    Case "N"
                                    Case "Y"
                                        Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine _
                                                                   & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine _
                                                           & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine _
                                                   & ptButton_Index.Button_02
                        ' "L" checks each flag on its own. With both flags "Y" the caption reads
                        ' Button_01, Button_02, Button_04, Button_03.
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine _
                                                           & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine _
                                                           & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Friend_Index_Button.Text = ptButton_Index.Button_01 & vbNewLine _
                                                   & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Fuka_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine _
                                                           & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Comment_Line
                            Case "N"
                            Case "Y"
                                Friend_Index_Button.Text = Friend_Index_Button.Text & vbNewLine _
                                                           & ptButton_Index.Button_03
                        End Select
                End Select

                ' Colour comes from Status. "A" picks by Color_Mode, while "H" and "D" use the
                ' hold and delete option colours. An "A" entry whose Color_Mode is neither "N" nor
                ' "S" keeps its current colours.
                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Color_Mode
                            Case "N"
                                ' The same ID letters decide the launch action in
                                ' Friend_Index_Button_Click_Proc_Menu. "F" and "W" get folder
                                ' colours, "C", "L" and "U" get shortcut button colours, and all
                                ' other IDs get file colours.
                                Select Case dtIndex(dtIndex_Form_006_Entry - 1).ID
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
                                '色の設定のある場合
                                If dtIndex(dtIndex_Form_006_Entry - 1).Color_B_No > 0 Then
                                    Inx = dtIndex(dtIndex_Form_006_Entry - 1).Color_B_No
                                    Friend_Index_Button.BackColor = Color.FromArgb(CType(dtIndex_Color(Inx - 1).Color_A_No, Integer),
                                                                                   CType(dtIndex_Color(Inx - 1).Color_R_No, Integer),
                                                                                   CType(dtIndex_Color(Inx - 1).Color_G_No, Integer),
                                                                                   CType(dtIndex_Color(Inx - 1).Color_B_No, Integer))
                                End If

                                If dtIndex(dtIndex_Form_006_Entry - 1).Color_F_No > 0 Then
                                    Inx = dtIndex(dtIndex_Form_006_Entry - 1).Color_F_No
                                    Friend_Index_Button.ForeColor = Color.FromArgb(CType(dtIndex_Color(Inx - 1).Color_A_No, Integer),
                                                                                   CType(dtIndex_Color(Inx - 1).Color_R_No, Integer),
                                                                                   CType(dtIndex_Color(Inx - 1).Color_G_No, Integer),
                                                                                   CType(dtIndex_Color(Inx - 1).Color_B_No, Integer))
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

                ' One-based index into whichever icon table Image_ID selects below. It is used
                ' only when neither the check mark nor status "D" takes priority.
                Inx = dtIndex(dtIndex_Form_006_Entry - 1).Image_Number

                ' Icon priority: a Check of "C" shows image 9 from the main form's list. Otherwise
                ' status "D" shows image 7, and only then does Image_ID choose a table.
                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(Inx - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(Inx - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage = dtImage(Inx - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(Inx - 1).Image
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Unused entries take their caption, colours and icon choice from dtIndex_Not_Use. An
            ' Index_Text_Mode of "C" centres the text; anything else aligns it left. The A, D and
            ' H branch never resets TextAlign, so it keeps whatever alignment was set last.
            Case "N"

                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font

                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If CType(dtIndex_Not_Use.Index_Icon_Mode, String) = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                If CType(dtIndex_Not_Use.Index_Text_Mode, String) = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If

            ' "Z" uses the same caption, icon and alignment rules as "N", but paints the button
            ' with the delete colours.
            Case "Z"
                Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font

                Select Case dtIndex(dtIndex_Form_006_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        If CType(dtIndex_Not_Use.Index_Icon_Mode, String) = "S" Then
                            Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select

                If CType(dtIndex_Not_Use.Index_Text_Mode, String) = "C" Then
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If


        End Select

        ' Applied for every status: an Anchor of "A" gives a grey image button and anything else
        ' gives black.
        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Anchor
            Case "A"
                Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Friend_Index_Image_Button.BackColor = Color.Black
        End Select

        ' Blanked so only the background image shows on the image button.
        Friend_Index_Image_Button.Text = ""

    End Sub

    ''' <summary>
    ''' Wired to the form and to both buttons. In Menu mode, entering any of them reopens a
    ''' registered entry to its stored width, while "N" and "Z" entries stay as they are. Mente mode
    ''' ignores the event.
    ''' </summary>
    Private Sub Friend_Index_006_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If (CType(dtIndex(dtIndex_Form_006_Entry - 1).Status, String) = "N" _
                  Or CType(dtIndex(dtIndex_Form_006_Entry - 1).Status, String) = "Z") Then
                Else
                    Me.Width = dtIndex(dtIndex_Form_006_Entry - 1).Width
                    dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                End If
            Case "Mente"
        End Select
    End Sub


    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button is disabled while the handler runs, so a second click arriving meanwhile is
        ' not acted on. It is enabled again afterwards even when the process mode matches neither
        ' case.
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
    ''' Launches according to Status and ID, and on a failed start shows a message beside the form.
    ''' Every path then collapses the tab and asks Friend_Menu_Form to close its indexes, including
    ''' statuses that no case matches.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Dim NewProcess As New System.Diagnostics.ProcessStartInfo()

        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_006_Entry - 1).ID
                    Case "F", "W"
                        ' With 0, the path is stored in dtOption_Folder_01 and saved, and then
                        ' Friend_of_Filer.exe is started from the program home directory with the
                        ' arguments "1 REG". Any other value opens the path in Explorer.
                        Select Case dtOption_Select_29
                            Case 0

                                dtOption_Folder_01 = dtIndex(dtIndex_Form_006_Entry - 1).Path
                                Friend_Module_Registry_Sub_Folder_Save()

                                NewProcess.FileName = dcProgram_Home_Dir & "\" & "Friend_of_Filer.exe"
                                NewProcess.Arguments = "1" & " " & "REG"

                                'プロセスの起動
                                Try
                                    ' History is updated only when Process.Start returns without
                                    ' throwing. If the start fails, the catch shows a message and
                                    ' no history is written.
                                    Process.Start(NewProcess)

                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_006_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    'ショートカット動作
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = _
           "*W ショートカットの実行" & vbNewLine _
           & "登録されたフォルダにアクセスできません。"
                                    'メニューの初期化
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else

                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_006_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_006_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    'ショートカット動作
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = _
           "*W ショートカットの実行" & vbNewLine _
           & "登録されたフォルダにアクセスできません。"
                                    'メニューの初期化
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                    ' "C" starts control.exe and does not record any history.
                    Case "C"
                        'ショートカット実行
                        Try
                            Process.Start("control.exe")
                        Catch ex As Exception
                            'ショートカット動作
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = _
           "*W コントロールパネルの展開" & vbNewLine _
           & "コントロールパネルにアクセスできません。"
                            'メニューの初期化
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    ' "L" and "U" hand the stored path straight to Process.Start, so the system's
                    ' file association decides what runs.
                    Case "L", "U"

                        'ショートカット実行
                        Try
                            Process.Start(dtIndex(dtIndex_Form_006_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_006_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            'ショートカット動作
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = _
           "*W ショートカットの実行" & vbNewLine _
           & "登録されたショートカットにアクセスできません。"
                            'メニューの初期化
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' For ID "D" with Image_ID "P", the program at dtParg_Icon(Image_Number -
                    ' 1).Path is run with the entry path in double quotes, so C:\My Docs\a.txt
                    ' arrives as one argument. This also overwrites the shared dtParg_Icon_Entry.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_006_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_006_Entry - 1).Image_Number
                                NewProcess.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                NewProcess.Arguments = """" & dtIndex(dtIndex_Form_006_Entry - 1).Path & """"

                                'プロセスの起動
                                Try
                                    Process.Start(NewProcess)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_006_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    'ショートカット動作
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = _
          "*W ショートカットの実行" & vbNewLine _
          & "登録されたフォルダにアクセスできません。"
                                    'メニューの初期化
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                'ショートカット実行
                                Try
                                    Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_006_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_006_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    'ショートカット動作
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = _
           "*W ショートカットの実行" & vbNewLine _
           & "登録されたファイルにアクセスできません。"
                                    'メニューの初期化
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            ' A deleted entry launches nothing and shows a narrower 300-pixel message instead.
            Case "D"
                'ショートカット動作
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = _
           "*W ショートカットの実行" & vbNewLine _
           & "削除されたショートカットです。"
                'メニューの初期化
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                'ショートカット動作
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = _
           "*W ショートカットの実行" & vbNewLine _
           & "未登録のエントリです。"
                'メニューの初期化
                Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select


        ' Reached after every branch, whether the launch worked or failed, so a Menu click always
        ' leaves the tab collapsed with Mode "C".
        Me.Width = 24
        dtIndex(dtIndex_Form_006_Entry - 1).Mode = "C"

        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then repaints, so a checked entry shows image
    ''' 9 as its icon.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If CType(dtIndex(dtIndex_Form_006_Entry - 1).Check, String) = "C" Then
            dtIndex(dtIndex_Form_006_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_006_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' In Menu mode this toggles between the stored width and 24 based on the entry's Mode. Unlike
    ''' MouseEnter, it also does this for "N" and "Z" entries. Mente mode ignores the click.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If CType(dtIndex(dtIndex_Form_006_Entry - 1).Mode, String) = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_006_Entry - 1).Width
                    dtIndex(dtIndex_Form_006_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_006_Entry - 1).Mode = "C"
                End If
            Case "Mente"

        End Select


    End Sub

    ''' <summary>
    ''' Only the right button acts. In Menu mode, registered entries open the property view and
    ''' "N"/"Z" are ignored. In Mente mode, the update routine handles the rejection itself.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_006_Entry - 1).Status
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
    ''' Unused entries are refused with a message. For any other entry, the dialog is given this
    ''' form's position plus copies of the entry and its caption record through shared variables.
    ''' The edits are copied back only when dtUpdate_Form_Return is "N"; any other value discards
    ''' them, and this method itself does not repaint the button.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()

        If CType(dtIndex(dtIndex_Form_006_Entry - 1).Status, String) = "N" _
        Or CType(dtIndex(dtIndex_Form_006_Entry - 1).Status, String) = "Z" Then

            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = _
           "*W インデックスのメンテナンス" & vbNewLine _
           & "未使用のインデックスはメンテナンスできません。"
            'メニューの初期化
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Exit Sub
        End If

        'インデックスの更新
        dtUpdate_Form_Call_Top = Me.Top
        dtUpdate_Form_Call_Left = Me.Left
        dtUpdate_Form_Call_Width = Me.Width

        ' Must be set before ShowDialog, because the update form reads and edits dtIndex_Update
        ' and dtButton_Edit.
        dtIndex_Update = dtIndex(dtIndex_Form_006_Entry - 1)
        dtButton_Edit = ptButton_Index

        Friend_Mente_Index_Update_Form.ShowDialog()

        ' Disposing the default instance after the modal returns means the next right-click gets a
        ' freshly created dialog.
        Friend_Mente_Index_Update_Form.Dispose()

        If CType(dtUpdate_Form_Return, String) = "N" Then

            dtIndex(dtIndex_Form_006_Entry - 1) = dtIndex_Update
            ptButton_Index = dtButton_Edit

            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        End If

    End Sub

    ''' <summary>
    ''' Copies the entry into dtIndex_Property before showing the property form non-modally, so that
    ''' form must read this shared copy.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        dtIndex_Property = dtIndex(dtIndex_Form_006_Entry - 1)
        Friend_Property_Messge_Form.Show()

    End Sub


    ''' <summary>
    ''' Only file lists get the Copy effect. Other data leaves the effect at None, so the drop is
    ''' refused.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Stops any pending timer, so the newest drop replaces an earlier one that has not been
    ''' processed yet. Existing directories are stored as "P" and existing files as "F"; paths that
    ''' do not exist are skipped. For example, dropping missing.txt, C:\A, C:\B and C:\C stores C:\A
    ''' and C:\B, sets the status to "O" and ignores C:\C.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        Dim FileName As String
        Dim FileNames() As String

        Friend_Drop_Timer_006.Stop()
        Friend_Drop_Timer_006.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0

        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            'ファイル名取得
            FileNames = CType(e.Data.GetData(DataFormats.FileDrop), String())

            For Each FileName In FileNames

                If System.IO.Directory.Exists(FileName) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = FileName
                ElseIf System.IO.File.Exists(FileName) Then
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = FileName
                End If

                ' Collection stops after two paths, so dtDrop_Path needs at least two slots.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next

            e.Effect = DragDropEffects.Copy
        End If

        ' Processing is deferred by 500 ms so the drop handler returns to the drag source quickly.
        Friend_Drop_Timer_006.Interval = 500
        Friend_Drop_Timer_006.Enabled = True

    End Sub

    ''' <summary>
    ''' Stops the timer first so each drop is handled once. If at least one path was collected, the
    ''' count is forced to 1, so only the first dropped path becomes the new entry even when two
    ''' were stored. With nothing collected, a message opens 36 pixels right of the form's left
    ''' edge.
    ''' </summary>
    Private Sub Friend_Drop_Timer_006_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_006.Tick
        Dim ptDrop_Use_Entry As Short

        Friend_Drop_Timer_006.Stop()
        Friend_Drop_Timer_006.Enabled = False

        '複数インデックスに合わせた調整
        If dtDrop_Index_Use_Entry > 0 Then
            'ダウンロードされた情報をインデックスにセット・複数のデータはここでインデックスを作る
            dtDrop_Index_Use_Entry = 1

            Call Friend_Module_Master_Index_Height_Size_Make()

            ptDrop_Use_Entry = dtDrop_Index_Use_Entry
            ' Runs once because the count was just set to 1. dtIndex_Param carries the entry into
            ' the two module calls and back out again.
            For dtDrop_Index_Entry = 1 To ptDrop_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next

            ' The new entry replaces this one completely except for Anchor. "A" is kept, and any
            ' other value becomes "N".
            Select Case dtIndex(dtIndex_Form_006_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_006_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_006_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_006_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_006_Entry - 1).Anchor = "N"
            End Select

            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

            Exit Sub
        End If

        'ショートカット動作
        dtShort_Msg_Top = Me.Top
        dtShort_Msg_Left = Me.Left + 36
        dtShort_Msg_Width = 350
        dtShort_Msg = _
           "*W インデックスに登録する情報がありません。"
        'メニューの初期化
        Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()

    End Sub

End Class
