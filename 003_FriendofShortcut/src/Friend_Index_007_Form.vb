' Shows one index tab tied to a single slot of the shared dtIndex table and keeps its look and
' behaviour in step with that slot. Load and Friend_Index_007_Control read the slot chosen by
' dtIndex_Form_007_Entry and branch on the caller-set dtIndex_Form_007_Mode to open the tab at its
' stored width, collapse it to 24 pixels, repaint it, select it or close it. Friend_Image_SetUP
' builds the caption, colours and icon from the slot, ptButton_Index and shared option globals.
' Clicks launch the registered path in "Menu" mode or toggle a check mark in "Mente" mode. A file
' or folder dropped on the button is gathered in DragDrop and registered into the slot by the drop
' timer's Tick.
Imports System.IO

Public Class Friend_Index_007_Form
    '----フォーム宣言------------------------------------------------------------------------
    Private ptButton_Entry As Int16 = 7                 'ボタン・エントリ
    ''' <summary>
    ''' Button caption record (Button_01 to Button_04) used to build the index text; it is replaced
    ''' when a maintenance edit is accepted.
    ''' </summary>
    Private ptButton_Index As Friend_Module_Table.Dummy_Button
    ''' <summary>
    ''' Applies colours and the slot's geometry, paints the tab, and then decides whether it starts
    ''' open ("O") or collapsed ("C"). The slot's Mode is written to match, because the image-button
    ''' click reads Mode to decide which way to toggle.
    ''' </summary>
    Private Sub Friend_Index_007_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' dtIndex_Form_007_Entry is one-based, so entry 1 reads dtIndex(0).
        Me.Top = dtIndex(dtIndex_Form_007_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_007_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_007_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_007_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_007_Proc"
        ' Has to run before Friend_Image_SetUP, which builds the caption from ptButton_Index.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Friend_Image_SetUP()
        Select Case dtIndex_Form_007_Mode
            Case "O"
                ' Statuses "N" and "Z" are slots the Menu click reports as unregistered; they get
                ' their own open or collapse rules.
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode an unused slot never accepts drops.
                                Me.Friend_Index_Button.AllowDrop = False
                                ' A value of 0 keeps an unused slot open and 1 collapses it to 24
                                ' pixels. Any other value leaves both width and Mode untouched.
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only status "N" accepts a drop; "Z" is shown but
                                ' refuses.
                                If dtIndex(dtIndex_Form_007_Entry - 1).Status = "N" Then
                                    Me.Friend_Index_Button.AllowDrop = True
                                Else
                                    Me.Friend_Index_Button.AllowDrop = False
                                End If
                                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                        End Select
                    ' Registered slots always start open at their stored width in open mode.
                    Case Else
                        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                End Select
            ' The collapsed width of 24 pixels is the same value every collapse path in this form
            ' uses.
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C"
        End Select
    End Sub
    ''' <summary>
    ''' Entry point for other forms: the caller sets dtIndex_Form_007_Mode and then calls this.
    ''' Geometry is re-read from the slot for every command. "O" re-evaluates open or collapse, "S"
    ''' applies selection colours, "R" repaints, "C" collapses, "E" opens and simulates a click, and
    ''' "T" ends the form. "P" and "Q" only get the geometry reset.
    ''' </summary>
    Public Sub Friend_Index_007_Control()
        Me.Top = dtIndex(dtIndex_Form_007_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_007_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_007_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_007_Entry - 1).Height
        Select Case dtIndex_Form_007_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_007_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
                    Case "N", "Z"
                        ' Gives the same drop result as Load, and a Proc mode other than "Menu" or
                        ' "Mente" also turns drops off.
                        If dtIndex(dtIndex_Form_007_Entry - 1).Status = "N" AndAlso dtIndex_Form_Proc_Mode = "Mente" Then
                            Me.Friend_Index_Button.AllowDrop = True
                        Else
                            Me.Friend_Index_Button.AllowDrop = False
                        End If
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                End Select
            ' Only recolours the button; a later "R" or a repaint restores the slot's own colours.
            Case "S"
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' Repaint after the slot's contents have changed.
                Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C"
            ' The slot is marked open before the click, and PerformClick goes through the normal
            ' Click handler. In Menu mode that ends with a collapse and a menu close request.
            Case "E"
                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T"
                ' Mode "T" is written to the slot before Close, so the table shows this tab as
                ' ended. After Dispose the form object is not usable.
                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            Case "P", "Q"
        End Select
    End Sub
    ''' <summary>
    ''' Paints the tab from the current slot. It sets fonts, then caption and colours for registered
    ''' statuses "A", "D" and "H", or shared unused-slot settings for "N" and "Z". The icon is
    ''' chosen by priority. For any other status, text and colours stay as they were, but the image
    ''' button's anchor colour and empty text are always set.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim ptImage_Number As Integer
        Dim ptColor_No As Integer
        Dim ptIndex_Font1 As Font = Me.Friend_Index_Button.Font      'ボタン・インデックスフォント
        Dim ptIndex_Font2 As Font = Me.Friend_Index_Image_Button.Font      'ボタン・インデックスフォント
        ' 0, 1 and 2 give 9, 9.5 and 10 point bold. Any other value is written back to the shared
        ' option as 0, so later forms also see 0.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(ptIndex_Font1.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(ptIndex_Font1.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(ptIndex_Font1.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(ptIndex_Font1.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button gets a fixed 5.25 point font because its text is cleared at the end
        ' anyway.
        Me.Friend_Index_Image_Button.Font = New Font(ptIndex_Font2.FontFamily, 5.25)
        ' The previous Font objects are released only when a new object replaced them (reference
        ' comparison), freeing their handles.
        If ptIndex_Font1 IsNot Me.Friend_Index_Button.Font Then ptIndex_Font1.Dispose()
        If ptIndex_Font2 IsNot Me.Friend_Index_Image_Button.Font Then ptIndex_Font2.Dispose()
        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
            Case "A", "D", "H"
                ' Every type starts with Button_01 and Button_02 on two lines. For example, type
                ' "L" with Fuka_Line "Y" and Comment_Line "Y" gives four lines: 01, 02, 04, 03. An
                ' unknown Index_Type leaves the previous text.
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Index_Type
                    Case "S"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                    Case "M"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                        ' For type "M" the extra lines are exclusive. Fuka_Line "Y" adds only
                        ' Button_04. "N" adds Button_03 when Comment_Line is "Y". Any other
                        ' Fuka_Line adds nothing.
                        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Fuka_Line
                            Case "N"
                                If dtIndex(dtIndex_Form_007_Entry - 1).Comment_Line = "N" Then
                                    Exit Select
                                End If
                                If dtIndex(dtIndex_Form_007_Entry - 1).Comment_Line = "Y" Then
                                    Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_03
                                End If
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_007_Entry - 1).Fuka_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_007_Entry - 1).Comment_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_03
                        End If
                    ' Type "X" builds its caption exactly as type "L" does.
                    Case "X"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 + vbNewLine + ptButton_Index.Button_02
                        If dtIndex(dtIndex_Form_007_Entry - 1).Fuka_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_04
                        End If
                        If dtIndex(dtIndex_Form_007_Entry - 1).Comment_Line = "Y" Then
                            Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text + vbNewLine + ptButton_Index.Button_03
                        End If
                End Select
                ' Colours follow Status. "A" uses either its ID group (Color_Mode "N") or its own
                ' palette numbers (Color_Mode "S"). Any other Color_Mode keeps the current
                ' colours.
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Color_Mode
                            Case "N"
                                ' IDs "F"/"W" get folder colours and "C"/"L"/"U" shortcut colours;
                                ' all other IDs get file colours. The Menu click uses the same ID
                                ' groups to pick its launch action.
                                Select Case dtIndex(dtIndex_Form_007_Entry - 1).ID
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
                                ' Colour numbers are one-based into dtIndex_Color, and 0 keeps the
                                ' colour already set; ptColor_No holds the colour number here.
                                If dtIndex(dtIndex_Form_007_Entry - 1).Color_B_No > 0 Then
                                    ' Example: Color_B_No 3 reads dtIndex_Color(2) and builds the
                                    ' colour from its A, R, G, B values in that order.
                                    ptColor_No = dtIndex(dtIndex_Form_007_Entry - 1).Color_B_No
                                    Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
                                End If
                                ' Foreground is handled independently, so a slot can override just
                                ' one of the two colours.
                                If dtIndex(dtIndex_Form_007_Entry - 1).Color_F_No > 0 Then
                                    ptColor_No = dtIndex(dtIndex_Form_007_Entry - 1).Color_F_No
                                    Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptColor_No - 1).Color_A_No, dtIndex_Color(ptColor_No - 1).Color_R_No, dtIndex_Color(ptColor_No - 1).Color_G_No, dtIndex_Color(ptColor_No - 1).Color_B_No)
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
                ' Image_Number is one-based into the table chosen by Image_ID. It must be 1 or
                ' more whenever Image_ID is "A", "F", "I" or "P", since it is used minus one as an
                ' array index.
                ptImage_Number = dtIndex(dtIndex_Form_007_Entry - 1).Image_Number
                ' Icon priority: the check mark (image list item 9) beats the deleted icon (item
                ' 7), which beats the slot's own icon. Any other Image_ID shows no icon.
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
                            Case "D"
                                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Image_ID
                                    Case "A"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_Number - 1).Image
                                    Case "F"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_Number - 1).Image
                                    Case "I"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_Number - 1).Image
                                    Case "P"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_Number - 1).Image
                                    Case Else
                                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case "N"
                ' Status "N" takes text, colours, icon and alignment from the shared
                ' dtIndex_Not_Use settings.
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                ' Text mode "C" centres the caption; any other value aligns it left.
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
            ' Status "Z" looks like "N" except that it uses the delete colours.
            Case "Z"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        If dtIndex_Not_Use.Index_Icon_Mode = "S" Then
                            Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                        Else
                            Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End If
                End Select
                If dtIndex_Not_Use.Index_Text_Mode = "C" Then
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleCenter
                Else
                    Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
                End If
        End Select
        ' Runs for every status: anchored slots get a gray icon background and all others black.
        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Anchor
            Case "A"
                Me.Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Me.Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        ' Cleared so that only the BackgroundImage shows on the icon button.
        Me.Friend_Index_Image_Button.Text = ""
    End Sub
    'フォームへのマウスポインタ入
    Private Sub Friend_Index_007_Form_MouseEnter(sender As Object, e As EventArgs) Handles Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter, MyBase.MouseEnter
        ' Hovering the button, the icon or the form itself expands a registered slot to its stored
        ' width in Menu mode. Unused slots and Mente mode are left unchanged.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_007_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_007_Entry - 1).Status = "Z" Then
                    Exit Sub
                End If
                Me.Width = dtIndex(dtIndex_Form_007_Entry - 1).Width
                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
            Case "Mente"
        End Select
    End Sub
    ' クリックイベント処理
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        ' The button stays disabled while the Menu or Mente routine runs and is re-enabled only
        ' when it returns.
        Me.Friend_Index_Button.Enabled = False
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select
        Me.Friend_Index_Button.Enabled = True
    End Sub
    ' クリックイベント処理.. menu
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        ' Used only by the Filer launch and the icon-program launch below.
        Dim ptChild_Start_Arg As New ProcessStartInfo
        ' "A" and "H" launch according to ID. "D", "N" and "Z" only show a message. Every status,
        ' including unknown ones, falls through to the collapse and menu close at the end.
        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_007_Entry - 1).ID
                    Case "F", "W"
                        ' With option 0 a folder opens in Friend_of_Filer.exe from the program
                        ' home directory, started with "1 REG". The path is first stored in
                        ' dtOption_Folder_01 and saved by Friend_Module_Registry_Sub_Folder_Save
                        ' before the start call. Any other value opens it in Explorer.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_007_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()
                                ptChild_Start_Arg.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                ptChild_Start_Arg.Arguments = "1 REG"
                                Try
                                    System.Diagnostics.Process.Start(ptChild_Start_Arg)
                                    ' History is written only after Process.Start returns without
                                    ' throwing; a failed start goes to the message instead.
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_007_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    ' Every message here follows the same order: top, left just
                                    ' right of this tab, width, text, and then
                                    ' Friend_Short_Msg_Control.
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' The folder path is passed as Explorer's argument.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_007_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_007_Entry - 1).Path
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
                    Case "C"
                        ' Control panel entries start control.exe and are not recorded in history.
                        Dim ptString As String = "control.exe"
                        Try
                            System.Diagnostics.Process.Start(ptString)
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W コントロールパネルの展開" & vbNewLine &
                                          "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "L", "U"
                        Try
                            ' Starts the path itself through the shell, so the file's association
                            ' decides the program.
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_007_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_007_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    Case "D"
                        Select Case dtIndex(dtIndex_Form_007_Entry - 1).Image_ID
                            Case "P"
                                ' The slot's Image_Number is also stored in the shared
                                ' dtParg_Icon_Entry and picks the program to run. The registered
                                ' path is wrapped in quotes so spaces survive, so C:\My Docs\a.txt
                                ' is passed as "C:\My Docs\a.txt".
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_007_Entry - 1).Image_Number
                                ptChild_Start_Arg.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                ptChild_Start_Arg.Arguments = """" & dtIndex(dtIndex_Form_007_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(ptChild_Start_Arg)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_007_Entry - 1).Path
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
                                    ' Any other Image_ID opens the path with Explorer.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_007_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_007_Entry - 1).Path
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
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W ショートカットの実行" & vbNewLine &
                              "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select
        ' Every branch ends with the tab collapsed and the slot's Mode set to "C" before the menu
        ' is asked to close.
        Me.Width = 24
        dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C"
        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ' クリックイベント処理.. mente
    Private Sub Friend_Index_Button_Click_Proc_Mente()
        ' Toggles the mark: "C" becomes a single space, and any other value becomes "C". The tab
        ' is then repainted so the check icon appears or disappears.
        If dtIndex(dtIndex_Form_007_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_007_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_007_Entry - 1).Check = "C"
        End If
        Call Friend_Image_SetUP()
    End Sub
    'イメージボタンのクリック
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        ' In Menu mode the icon toggles width: a collapsed slot opens to its stored width, and any
        ' other Mode collapses to 24. Mente mode ignores it.
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_007_Entry - 1).Width
                    dtIndex(dtIndex_Form_007_Entry - 1).Mode = "O"
                    Exit Sub
                End If
                Me.Width = 24
                dtIndex(dtIndex_Form_007_Entry - 1).Mode = "C"
            Case "Mente"
        End Select
    End Sub
    ' マウスダウンイベント処理
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        ' Only the right button acts. In Menu mode it shows properties for registered slots; in
        ' Mente mode it opens the update dialog.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_007_Entry - 1).Status
                        Case "N", "Z"
                            Exit Select
                        Case Else
                            Call Friend_Index_Button_Index_プロパティ_Proc()
                    End Select
                Case "Mente"
                    Call Friend_Index_Button_Right_Clock_Proc()
            End Select
        End If
    End Sub
    ' 右クリック処理
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        ' Unused slots cannot be edited, so only a message is shown.
        If dtIndex(dtIndex_Form_007_Entry - 1).Status = "N" Or dtIndex(dtIndex_Form_007_Entry - 1).Status = "Z" Then
            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W インデックスのメンテナンス" & vbNewLine &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            ' The caller's position and the slot and caption records are put into shared globals
            ' before the dialog opens.
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_007_Entry - 1)
            dtButton_Edit = ptButton_Index
            ' ShowDialog blocks until the dialog closes; the form is disposed right after.
            Friend_Mente_Index_Update_Form.ShowDialog()
            Friend_Mente_Index_Update_Form.Dispose()
            ' Only a return of "N" writes the edited records back. Any other value discards the
            ' edits, and no close request is made.
            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_007_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If
    End Sub
    ' 右クリック処理.. Index プロパティー
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()
        ' The shared property record is filled before Show is called.
        dtIndex_Property = dtIndex(dtIndex_Form_007_Entry - 1)
        Call Friend_Property_Messge_Form.Show()
    End Sub
    ' ドロップ表示イベント
    Private Sub Friend_Index_Button_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        ' ドラッグされているデータ形式を調べ、ファイルのときはドロップ可とする
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only file drops get the Copy effect.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    ' ドロップイベント
    Private Sub Friend_Index_Button_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Friend_Index_Button.DragDrop
        Dim str As String()
        Dim s As String
        ' タイマーストップ
        Me.Friend_Drop_Timer_007.Stop()
        Me.Friend_Drop_Timer_007.Enabled = False
        ' 始動値設定
        dtDrop_Index_Status = "N"                   ' ドロップ・インデックス有りパラメータ
        dtDrop_Index_Use_Entry = 0                  ' ドロップ・アップ処理数
        ' 投げ込みエリア
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' ドラッグアンドドロップされたファイル名をすべて取得する
            str = CType(e.Data.GetData(DataFormats.FileDrop), String())
            ' ファイル名をすべて取得する
            For Each s In str
                ' フォルダーかを調べる
                If System.IO.Directory.Exists(s) Then
                    ' フォルダー処理
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1                 ' ドロップ・アップ処理数
                    ' Folders are recorded as "P" and files as "F". A path that is neither is
                    ' skipped without counting.
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = s
                    ' ファイールを調べる
                    ' File.Existsメソッドは存在しない時にFalseを返す
                ElseIf System.IO.File.Exists(s) Then
                    ' ファイール処理
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1                 ' ドロップ・アップ処理数
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = s
                End If
                ' 1を超えたら飛ばす
                If dtDrop_Index_Use_Entry > 1 Then
                    ' Collection stops at the second counted path. For example, dropping folder A,
                    ' file B and file C records A and B, sets the count to 2 and status "O", and
                    ' ignores C.
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next
            ' 入れる場所によって変わる
            e.Effect = DragDropEffects.Copy
        End If
        ' タイマースタート
        Me.Friend_Drop_Timer_007.Interval = 500
        Me.Friend_Drop_Timer_007.Enabled = True
    End Sub
    ' ドロップ・タイマー
    Private Sub Friend_Drop_Timer_007_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_007.Tick
        ' タイマーストップ
        Me.Friend_Drop_Timer_007.Stop()
        Me.Friend_Drop_Timer_007.Enabled = False
        ' When anything was collected, the count is forced to 1, so only the first dropped path is
        ' registered even if two were gathered.
        If dtDrop_Index_Use_Entry > 0 Then
            dtDrop_Index_Use_Entry = 1
            Call Friend_Module_Master_Index_Height_Size_Make()
            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path
                ' dtIndex_Param is the shared in/out parameter: it is set before the two Make
                ' calls and read back after them.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)
                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()
                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param
            Next
            ' Anchor "A" is kept across the replacement of the slot; any other anchor becomes "N".
            Select Case dtIndex(dtIndex_Form_007_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_007_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_007_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_007_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_007_Entry - 1).Anchor = "N"
            End Select
            ' The close request is made only after the slot has been overwritten.
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
        Else
            dtShort_Msg_Top = Me.Top
            ' With nothing valid dropped, a message appears 36 pixels right of the tab's left edge
            ' and the slot is left unchanged.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End If
    End Sub
End Class
