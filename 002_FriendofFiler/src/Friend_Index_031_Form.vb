''' <summary>
''' Shows one entry of the shared table Friend_Module_Table.dtIndex as a small form with a text
''' button and an image button, and turns clicks on them into actions on the entry's path. The
''' 1-based entry number and a one-letter mode are read from dtIndex_Form_031_Entry and
''' dtIndex_Form_031_Mode, both on Load and on each call to Friend_Index_031_Control, so the caller
''' must set those two fields before showing the form or calling that method. Friend_Image_SetUP
''' builds the button text, colours and image from the entry's fields, and it is run again after any
''' change that affects them. Clicking the text button opens the entry's target and then asks the
''' main filer form to close the indexes. The image button toggles the entry's check mark. A right
''' click opens a menu whose choice is passed through shared table fields to the file-access dialog
''' or to the main form.
''' </summary>
Public Class Friend_Index_031_Form
#Region "I031_Public_Variables"
    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex; every lookup uses pvIndex_Entry - 1, so
    ''' entry 1 maps to dtIndex(0).
    ''' </summary>
    Private Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Last mode letter read from the shared table. Load acts on O and C, and
    ''' Friend_Index_031_Control acts on O, S, R, P, G, E, T and Q; any other letter matches no case
    ''' and causes no action.
    ''' </summary>
    Private Dim pvIndex_Mode As Char
#End Region

#Region "I03_G_Load_Event"

    Private Sub Friend_Index_031_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load and Friend_Index_031_Control both copy these two shared values, so they must name
        ' this form's entry before either one runs.
        pvIndex_Entry = Friend_Module_Table.dtIndex_Form_031_Entry
        pvIndex_Mode = Friend_Module_Table.dtIndex_Form_031_Mode

        Me.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font
        Me.BackColor = Friend_Module_Table.dtOption_Color_Form_Color

        ' Position and size come from the entry record, so the stored Top, Left, Width and Height
        ' decide where the index appears.
        Me.Top = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries dtProgram_Process_ID; for example, ID 1234 gives
        ' Friend_of_Filer_Index_031(1234).
        Me.Text = "Friend_of_Filer_Index_031(" & Friend_Module_Table.dtProgram_Process_ID & ")"

        'イメージの作成
        Friend_Image_SetUP()

        'インデックス表示、モードの設定 
        Select Case pvIndex_Mode
            ' Open mode keeps the stored width and records O in the entry's Mode field.
            Case "O"
                Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Closed mode narrows the form to 24 pixels while Height stays as stored, and records
            ' C in the entry; the record's Width still holds the full width, which
            ' Friend_Index_031_Control puts back.
            Case "C"
                'インデックスをCloseで起動する
                Me.Width = 24
                Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "C"

        End Select

        Return
    End Sub

#End Region


#Region "I03_G_Public_Control"

    ''' <summary>
    ''' Lets other forms drive an already loaded index. It rereads the entry and mode from the
    ''' shared table, resets position and size from the entry record, and then runs the one action
    ''' that the mode letter names.
    ''' </summary>
    Public Sub Friend_Index_031_Control()

        'インデックスパラメータの読み込み
        pvIndex_Entry = Friend_Module_Table.dtIndex_Form_031_Entry
        pvIndex_Mode = Friend_Module_Table.dtIndex_Form_031_Mode

        'フォーム位置の設定
        Me.Top = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        ' Width is restored here for every mode, so a form narrowed by Load's C case returns to
        ' full width on any call, not only in mode O.
        Me.Width = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Height

        '現在のモードによる分岐
        Select Case pvIndex_Mode
            Case "O"

                Me.Width = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Width
                ' O marks the entry open in dtIndex.
                Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' S only recolours the text button with the selection colours and leaves the entry
            ' record untouched; a later R or Friend_Image_SetUP call puts back the status colours.
            Case "S"
                '現在選択されているインデックスのフォームコントロール
                Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Select_Font

            ' R rebuilds text, colours and image after the entry's fields have changed in the
            ' shared table.
            Case "R"
                '新インデックス表示処理の呼び出し
                Friend_Image_SetUP()

            Case "P"
                ' P acts as if the image button were clicked, which toggles the entry's check mark
                ' and redraws the buttons.
                Friend_Index_Image_Button.PerformClick()

            Case "G"
                ' G opens the right-click menu without any mouse event.
                Friend_Index_Button_MouseDown_Sub_Proc()

            Case "E"
                ' E sets Mode to O before the simulated click; the click handler then opens the
                ' target and, except in the folder case, requests closing the index through the
                ' main form.
                Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()

            Case "T"
                ' T closes the form and then disposes this instance.
                Me.Close()
                MyBase.Dispose()

            ' Q matches a case but does nothing beyond the geometry reset above.
            Case "Q"
                '処理なし

        End Select

        Return
    End Sub

#End Region

#Region "I03_G_Private_Control"
    ''' <summary>
    ''' Redraws both buttons from the current entry. Fonts are always set from the global size
    ''' option. Text, colours and image are set only when Status is A, D or H; for any other status
    ''' they keep their previous values.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim pvIndex_Type As Char
        Dim pvStatus As Char
        Dim pvFuka_Line As Char
        Dim pvComment_Line As Char
        Dim pvColor_Mode As Char
        Dim pvID As Char
        Dim pvImage_No As Integer
        Dim pvImageID As Char
        Dim pvCheck As Char



        ' The current fonts are kept so that their family can be reused and the old objects
        ' disposed once they have been replaced.
        Dim pvButton_Font As Font = Me.Friend_Index_Button.Font
        Dim pvImage_Font As Font = Me.Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks the bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt.
        ' Any other value is written back as 0 and gets 9 pt, so the stored option is normalised
        ' here.
        Select Case Friend_Module_Table.dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New System.Drawing.Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New System.Drawing.Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New System.Drawing.Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                Friend_Module_Table.dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New System.Drawing.Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The image button always gets a 7.25 pt regular font in its current family.
        Me.Friend_Index_Image_Button.Font = New System.Drawing.Font(pvImage_Font.FontFamily, 7.25)
        ' An old font is disposed only when it is neither the form's Font nor the font just
        ' assigned. A control with no font of its own returns its parent's Font, so this check
        ' keeps a font that is still in use from being destroyed.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Me.Friend_Index_Button.Font Then pvButton_Font.Dispose()
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot Me.Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()

        ' A, D and H are the only statuses drawn; all text, colour and image work happens inside
        ' this case.
        Select Case Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

                pvIndex_Type = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Index_Type
                ' pvStatus is kept for the image choice below, where D selects the deleted image.
                pvStatus = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Status

#Region "I01_I01_インデックスBUTTONへのインデックス文字列設定処理"
                ' Index_Type sets how many lines the text button shows, joined with CR LF. F shows
                ' Button_01 alone; S shows Button_01 and Button_02, plus Button_04 when Fuka_Line
                ' is Y; M and L add Button_03 when Comment_Line is Y, before the optional
                ' Button_04. Any other type leaves the previous text.
                Select Case pvIndex_Type
                    Case "F"
                        Friend_Index_Button.Text = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_01

                    Case "S"
                        Friend_Index_Button.Text = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_02

                        '付加文字が設定されている場合、２行目に付加文字を表示する
                        pvFuka_Line = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Fuka_Line
                        ' Only Y adds a line; N and any other letter leave the text as it is.
                        If pvFuka_Line <> "N" Then
                            Select Case pvFuka_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_04
                            End Select
                        End If

                    Case "M"
                        ' With Comment_Line Y and Fuka_Line Y, M yields four lines in this order:
                        ' Button_01, Button_02, Button_03, Button_04; with both N it yields two
                        ' lines.
                        Friend_Index_Button.Text = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_02

                        'コメントが設定されている場合、３行目にコメントを表示する
                        pvComment_Line = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Comment_Line
                        If pvComment_Line <> "N" Then
                            Select Case pvComment_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_03
                            End Select
                        End If

                        '付加文字が設定されている場合、最後の行に付加文字を表示する
                        pvFuka_Line = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Fuka_Line
                        If pvFuka_Line <> "N" Then
                            Select Case pvFuka_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_04
                            End Select
                        End If

                    Case "L"
                        ' L builds the same lines in the same order as M.
                        Friend_Index_Button.Text = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_01 & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_02


                        'コメントが設定されている場合、２行目にコメントを表示する
                        pvComment_Line = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Comment_Line
                        If pvComment_Line <> "N" Then
                            Select Case pvComment_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_03
                            End Select
                        End If

                        '付加文字が設定されている場合、最後の行に付加文字を表示する
                        pvFuka_Line = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Fuka_Line
                        If pvFuka_Line <> "N" Then
                            Select Case pvFuka_Line
                                Case "Y"
                                    Friend_Index_Button.Text = Friend_Index_Button.Text & Chr(13) & Chr(10) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Button_04
                            End Select
                        End If

                End Select
#End Region

#Region "I02_I02_インデックスBUTTONへの色設定処理"

                ' Colour is chosen by Status: A uses the entry's colour mode, H uses the hold
                ' colours and D uses the delete colours.
                Select Case Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Status
                    Case "A" 'インデックス登録お色を処理
                        pvColor_Mode = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Color_Mode
                        ' With Color_Mode N the colours follow the entry ID: F uses the folder
                        ' colours, L the Shcat button colours and any other ID the file colours.
                        ' With S the entry's own ARGB numbers are used. Any other Color_Mode
                        ' leaves the previous colours.
                        Select Case pvColor_Mode
                            Case "N" 'インデックス標準色で処理を行う
                                pvID = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).ID
                                Select Case pvID
                                    Case "F"
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Folder_Back
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Shcat_Button
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_File_Back
                                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_File_Font
                                End Select
                            Case "S" 'インデックス指定色で処理を行う
                                ' Color.FromArgb takes alpha, red, green and blue in that order,
                                ' each 0 to 255; for example, 255, 255, 0, 0 gives opaque red. A
                                ' value outside that range makes FromArgb throw ArgumentException.
                                Friend_Index_Button.BackColor = Color.FromArgb(Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_A_No, Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_R_No, Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_G_No, Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_B_No)
                                Friend_Index_Button.ForeColor = Color.FromArgb(Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_A_No, Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_R_No, Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_G_No, Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                        End Select

                    Case "H" '一時取消色で処理を行う
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Hold_Font

                    Case "D" '削除色で処理を行う
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Delete_Back
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Delete_Font

                    Case Else '一時取消色で処理を行う
                        Friend_Index_Button.BackColor = Friend_Module_Table.dtOption_Color_Index_Hold_Back
                        Friend_Index_Button.ForeColor = Friend_Module_Table.dtOption_Color_Index_Hold_Font

                End Select

#End Region


#Region "I03_I02_インデックスBUTTONへのイメージ設定処理"

                ' Image_Number is 1-based into the icon table that Image_ID selects.
                pvImage_No = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Image_Number
                pvImageID = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                pvCheck = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Check

                ' The check mark takes precedence over the deleted state, and both override the
                ' entry's own icon, so a checked and deleted entry shows image 9, not 7.
                If pvCheck = "C" Then
                    ' Checked
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)

                ElseIf pvStatus = "D" Then
                    ' Deleted
                    Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)

                Else
                    'イメージリストNo.の設定
                    Select Case pvImageID
                        Case "A"
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_ABC(pvImage_No - 1).Image
                        Case "F"
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtIcon_Folder(pvImage_No - 1).Image
                        Case "I"
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtImage(pvImage_No - 1).Image
                        Case "P"
                            Friend_Index_Image_Button.BackgroundImage = Friend_Module_Table.dtParg_Icon(pvImage_No - 1).Image
                        Case Else
                            Friend_Index_Image_Button.BackgroundImage = Nothing
                    End Select
                End If
#End Region


        End Select

        Return
    End Sub
#End Region

#Region " I03_G_Form_Control"
#Region "I03_F_IndexSubMenu_Process"
    ''' <summary>
    ''' The handler delegates to a separate method, and mode E of Friend_Index_031_Control reaches
    ''' it through PerformClick.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Friend_Index_Button_Click_Proc_Menu()
        Return
    End Sub

    ''' <summary>
    ''' Acts on the entry by Status and then ID, and afterwards asks the main filer form to close
    ''' the indexes. The folder case is the only branch that returns before that request.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Select Case Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Status
            ' A and H entries are both opened; H is drawn in the hold colours but acts the same as
            ' A here.
            Case "A", "H"
                Select Case Friend_Module_Table.dtIndex(pvIndex_Entry - 1).ID
                    ' For a folder, the path is handed to the main filer form through the
                    ' dtDrop_Index fields (status N, mode P, entry 1), and the main form's
                    ' drag-drop routine shows it.
                    Case "F"
                        Friend_Module_Table.dtDrop_Index_Status = "N"
                        Friend_Module_Table.dtDrop_Index_Mode = "P"
                        Friend_Module_Table.dtDrop_Index_Path = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_Table.dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        ' History Process
                        Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        ' Returning here skips the close request, so the index stays open after a
                        ' folder is shown in the filer.
                        Return
                    ' L starts the path with the shell's default handler; history is written only
                    ' if Process.Start does not throw.
                    Case "L"
                        'Link start
                        Try
                            Process.Start(Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path)
                            ' History Process
                            Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_Access_History.Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            ' On failure, a warning 350 pixels wide is placed at this form's top
                            ' and 100 pixels right of its left edge, then shown by
                            ' Friend_Short_Msg_Form.
                            Friend_Module_Table.dtShort_Mag_Top = Me.Top
                            Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            Friend_Module_Table.dtShort_Msg_Width = 350
                            Friend_Module_Table.dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    ' For D, an entry whose image comes from dtParg_Icon is opened with that
                    ' icon's Path as the program; otherwise Explorer is given the entry path.
                    Case "D"
                        If Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID = "P" Then
                            ' The shared dtParg_Icon_Entry is set from Image_Number and is then
                            ' used 1-based to find the program path.
                            Friend_Module_Table.dtParg_Icon_Entry = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Image_Number
                            Try
                                ' Chr(34) wraps the entry path in double quotes, so a path with
                                ' spaces reaches the program as one argument.
                                Process.Start(Friend_Module_Table.dtParg_Icon(Friend_Module_Table.dtParg_Icon_Entry - 1).Path, Chr(34) & Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path & Chr(34))
                                ' History Process
                                Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path
                                Friend_Module_Access_History.Friend_Module_History_Data_Update()
                            Catch ex As Exception
                                Friend_Module_Table.dtShort_Mag_Top = Me.Top
                                Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                Friend_Module_Table.dtShort_Msg_Width = 350
                                Friend_Module_Table.dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            End Try

                        Else
                            'Open by EXPLORER.EXE
                            Try
                                ' Explorer gets the path as its argument without added quotes.
                                Process.Start("EXPLORER.EXE", Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path)
                                ' History Process
                                Friend_Module_Table.dtHistory_Add_Path = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path
                                Friend_Module_Access_History.Friend_Module_History_Data_Update()
                            Catch ex As Exception
                                Friend_Module_Table.dtShort_Mag_Top = Me.Top
                                Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                Friend_Module_Table.dtShort_Msg_Width = 350
                                Friend_Module_Table.dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                            End Try

                        End If

                End Select

            ' A deleted entry only shows a warning 300 pixels wide; nothing is started.
            Case "D"
                Friend_Module_Table.dtShort_Mag_Top = Me.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                Friend_Module_Table.dtShort_Msg_Width = 300
                Friend_Module_Table.dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Select

        ' Reached by every branch except the folder case, and also by any status that matches no
        ' case above.
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

        Return
    End Sub
#End Region

#Region "I03_F_Index_ImageButton_Process"
    ''' <summary>
    ''' Toggles Check between C and a single space and copies it to the dtFolder_Data_Dmy row named
    ''' by Folder_Entry so both tables hold the same value. It then redraws, so image 9 appears or
    ''' goes away.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        If Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C" Then
            Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Dim pvFolder_Entry As Integer = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' Folder_Entry is 1-based, like the index entry.
        Friend_Module_Table.dtFolder_Data_Dmy(pvFolder_Entry - 1).Check = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Check
        Friend_Image_SetUP()
        Return
    End Sub

    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        ' Only a right press calls the main form's routine; a left click still reaches the Click
        ' handler, which toggles the check.
        If e.Button = MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
        Return
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' A right press on the text button opens the same menu that mode G reaches.
        If e.Button = MouseButtons.Right Then
            Friend_Index_Button_MouseDown_Sub_Proc()
        End If
        Return
    End Sub

    ''' <summary>
    ''' Shows a right-click menu for the entry's folder row and turns the chosen line into a request
    ''' word in dtFile_Call_Reqest. It then carries the request out: it starts a new program
    ''' instance, opens Explorer, or shows Friend_File_Access_Form and reloads the filer afterwards.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim pinfo_FA As New ProcessStartInfo

        ' The request is cleared first, so a folder-row ID other than P or F leads to no action
        ' below.
        Friend_Module_Table.dtFile_Call_Reqest = ""
        Friend_Module_Table.dtFile_Call_Folder_Entry = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID and file name come from the dtFolder_Data_Dmy row named by the entry's
        ' Folder_Entry, not from the index entry itself.
        Friend_Module_Table.dtFile_Call_Index_ID = Friend_Module_Table.dtFolder_Data_Dmy(Friend_Module_Table.dtFile_Call_Folder_Entry - 1).ID
        Friend_Module_Table.dtFile_Call_ReName_File_Name = Friend_Module_Table.dtFolder_Data_Dmy(Friend_Module_Table.dtFile_Call_Folder_Entry - 1).File_Name


        Select Case Friend_Module_Table.dtFile_Call_Index_ID
            ' For P, the registry is read to set drCooperation_Entry. A value above 0 sets
            ' dtLeft_Form_Req_Menu_Entry to 8, otherwise to 7; all eight menu texts are still
            ' filled in.
            Case "P"
                'フォルダーのコピー・カットの場合フォルダーの種類が設定されているのか確認する。
                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Cooperation_Input()
                If Friend_Module_Table.drCooperation_Entry > 0 Then
                    'フォルダーの種類が設定されている場合、システム間の連携処理の取り込み
                    Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 8
                Else
                    'フォルダーの種類が設定されていない場合、システム間の連携処理を除く 
                    Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 7
                End If
                Friend_Module_Table.dtLeft_Form_Title = "インデックス右クリックメニュー"
                Friend_Module_Table.dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                Friend_Module_Table.dtLeft_Form_Menu(1) = "・新たなファィラーで開く　"
                Friend_Module_Table.dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　"
                Friend_Module_Table.dtLeft_Form_Menu(3) = "・フォルダの削除　"
                Friend_Module_Table.dtLeft_Form_Menu(4) = "・フォルダのコピー　"
                Friend_Module_Table.dtLeft_Form_Menu(5) = "・フォルダのリネーム　"
                Friend_Module_Table.dtLeft_Form_Menu(6) = "・フォルダの切り取り　"
                Friend_Module_Table.dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　"

                ' The menu is placed at this form's top, 250 pixels to the right of its left edge,
                ' and shown modally; the chosen number comes back in dtLeft_Form_Select.
                Friend_Module_Table.dtLeft_Form_Req_Top = Me.Top
                Friend_Module_Table.dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()

                ' Set before the choice is read, so choices 0 and 1 leave Skip, which matches no
                ' case of the dispatch below.
                Friend_Module_Table.dtFile_Call_Reqest = "Skip"

                ' A choice of N corresponds to dtLeft_Form_Menu(N - 1). For example, 4 is the
                ' folder-delete line and sets Delete with its message text; 2 and 3 set New Filer
                ' and Goto Filer.
                Select Case Friend_Module_Table.dtLeft_Form_Select
                    Case 0
                        'Cancel
                    Case 1
                        'Cancel
                    Case 2
                        Friend_Module_Table.dtFile_Call_Reqest = "New Filer"
                    Case 3
                        Friend_Module_Table.dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        Friend_Module_Table.dtFile_Call_Reqest = "Delete"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5
                        Friend_Module_Table.dtFile_Call_Reqest = "Copy"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6
                        Friend_Module_Table.dtFile_Call_Reqest = "ReName"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7
                        Friend_Module_Table.dtFile_Call_Reqest = "Cut"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 8
                        Friend_Module_Table.dtFile_Call_Reqest = "Paste"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"
                End Select

            ' For F, only file actions are offered: choices 2 to 5 map to Delete, Copy, ReName and
            ' Cut. Cancelling here leaves the request empty rather than Skip.
            Case "F"
                ' 処理メニューの表示
                Friend_Module_Table.dtLeft_Form_Req_Menu_Entry = 5
                Friend_Module_Table.dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                Friend_Module_Table.dtLeft_Form_Menu(1) = "・ファイルの削除　"
                Friend_Module_Table.dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                Friend_Module_Table.dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                Friend_Module_Table.dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                Friend_Module_Table.dtLeft_Form_Req_Top = Me.Top
                Friend_Module_Table.dtLeft_Form_Req_Left = Me.Left + 250
                Friend_Left_Menu_Form.ShowDialog()

                Select Case Friend_Module_Table.dtLeft_Form_Select
                    Case 0
                        'Cancel
                    Case 1
                        'Cancel
                    Case 2
                        Friend_Module_Table.dtFile_Call_Reqest = "Delete"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3
                        Friend_Module_Table.dtFile_Call_Reqest = "Copy"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4
                        Friend_Module_Table.dtFile_Call_Reqest = "ReName"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5
                        Friend_Module_Table.dtFile_Call_Reqest = "Cut"
                        Friend_Module_Table.dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                End Select

        End Select

        Select Case Friend_Module_Table.dtFile_Call_Reqest
            Case "New Filer"
                'フォルダーコピー処理
                Friend_Module_Table.dtOption_Folder_02 = Friend_Module_Table.dtFolder_Data_Dmy(Friend_Module_Table.dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Process.Friend_Module_Registry_Sub_Folder_Save()
                pinfo_FA.FileName = Friend_Module_Table.dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                pinfo_FA.Arguments = "2 REG"
                Try
                    Process.Start(pinfo_FA)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Mag_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                'Windowsファイラーでフォルダーを表示する

                Try
                    ' Explorer receives the index entry's Path, while New Filer uses the folder
                    ' row's Path.
                    Process.Start("EXPLORER.EXE", Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    Friend_Module_Table.dtShort_Mag_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Delete", "Copy", "ReName", "Cut", "Paste"
                Select Case Friend_Module_Table.dtFile_Call_Reqest
                    ' ReName first shows the rename dialog over the index's stored geometry. If
                    ' dtFile_ReName_File_Name is empty after it closes, the method returns before
                    ' the file-access dialog.
                    Case "ReName"
                        Friend_Module_Table.dtFile_ReName_Index_Top = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Top
                        Friend_Module_Table.dtFile_ReName_Index_Left = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Left
                        Friend_Module_Table.dtFile_ReName_Index_Width = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Width
                        Friend_Module_Table.dtFile_ReName_Index_Height = Friend_Module_Table.dtIndex(pvIndex_Entry - 1).Height
                        Friend_Menu_ReName_Form.ShowDialog()
                        If Friend_Module_Table.dtFile_ReName_File_Name = "" Then
                            Friend_Module_Table.dtFile_Call_Reqest = "SKIP"
                            Return
                        End If
                    Case "Paste"
                        ' Paste targets the folder row's own path.
                        Friend_Module_Table.dtFile_Call_Paste_Dir = Friend_Module_Table.dtFolder_Data_Dmy(Friend_Module_Table.dtFile_Call_Folder_Entry - 1).Path

                End Select

                ' The file-access dialog is shown modally after the request fields are set. If
                ' dtFile_IO_Status is N afterwards, a notice is shown that includes the request's
                ' message text.
                Friend_File_Access_Form.ShowDialog()

                If Friend_Module_Table.dtFile_IO_Status = "N" Then
                    Friend_Module_Table.dtShort_Mag_Top = Me.Top
                    Friend_Module_Table.dtShort_Msg_Left = Me.Left + 100
                    Friend_Module_Table.dtShort_Msg_Width = 350
                    Friend_Module_Table.dtShort_Mag = "*I インデックス右クリッック" & Friend_Module_Table.dtFile_Call_Reqest_Msg & Chr(13) & Chr(10) & "リクエストを実行しました。"
                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If

                ' Copy and Cut skip the reload. Delete, ReName and Paste send dtFolder_Call_Path
                ' to the main form as a mode P drop with entry 1, so the filer view is rebuilt.
                Select Case Friend_Module_Table.dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                        'no action
                    Case Else
                        'File reLoad
                        Friend_Module_Table.dtDrop_Index_Status = "N"
                        Friend_Module_Table.dtDrop_Index_Mode = "P"
                        Friend_Module_Table.dtDrop_Index_Path = Friend_Module_Table.dtFolder_Call_Path
                        Friend_Module_Table.dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                End Select

        End Select

        Return

    End Sub


#End Region

#End Region
End Class
