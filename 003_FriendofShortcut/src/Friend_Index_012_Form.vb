' Shows and drives one index tab, slot 12 of the shared dtIndex table, as a narrow form with a
' caption button and an image button. On load the form takes its geometry from the dtIndex record
' and builds its caption, colours and icon in Friend_Image_SetUP. It then opens to the stored
' width or collapses to 24 pixels. The public Friend_Index_012_Control acts on the command letter
' held in dtIndex_Form_012_Mode. In "Menu" mode clicks launch the registered target and then
' collapse the tab. In "Mente" mode clicks toggle a check mark, a right-click opens the update
' dialog, and dropped files or folders are registered through a 500 ms timer. All data lives in
' module-level globals, and every change is written back into the dtIndex record.
Imports System.IO
Public Class Friend_Index_012_Form
    Private ptButton_Entry As Short = 12
    ''' <summary>
    ''' Caption text record for this tab; Button_01 to Button_04 become the lines of the button
    ''' text, and it is replaced after a confirmed edit in the update dialog.
    ''' </summary>
    Private ptButton_Index As Dummy_Button

    ''' <summary>
    ''' Applies the form colours, geometry and caption, then decides the initial open or collapsed
    ''' state from dtIndex_Form_012_Mode, the entry Status and the proc mode.
    ''' </summary>
    Private Sub Friend_Index_012_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Every dtIndex access uses the one-based dtIndex_Form_012_Entry minus 1. Top, Left, Width
        ' and Height are all restored from the stored record.
        Me.Top = dtIndex(dtIndex_Form_012_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_012_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_012_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_012_Entry - 1).Height
        Me.Text = "Friend of Shortcut_Index_012_Proc"
        ' Must be assigned before Friend_Image_SetUP, which reads Button_01 to Button_04 from it
        ' to build the caption.
        ptButton_Index = dtButton_Index(ptButton_Entry - 1)
        Call Friend_Image_SetUP()

        ' "C" narrows the form to 24 pixels and records Mode "C". Any mode letter other than "C"
        ' or "O" keeps the stored width and leaves Mode untouched.
        Select Case dtIndex_Form_012_Mode
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C"
            Case "O"
                ' Status "N" and "Z" mark unregistered entries; the Menu click handler answers
                ' them with a message instead of launching anything.
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
                    Case "N", "Z"
                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                ' In Menu mode unregistered entries never accept drops.
                                ' dtOption_Select_49 = 0 opens them and 1 collapses them; any
                                ' other value keeps the stored width and does not touch Mode.
                                Me.Friend_Index_Button.AllowDrop = False

                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                ' In Mente mode only status "N" accepts drops, so a "Z" entry
                                ' cannot be overwritten by dragging onto it.
                                If dtIndex(dtIndex_Form_012_Entry - 1).Status = "N" Then
                                    Me.Friend_Index_Button.AllowDrop = True
                                Else
                                    Me.Friend_Index_Button.AllowDrop = False
                                End If

                                dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                        End Select
                    ' Registered statuses always start open at their stored width.
                    Case Else
                        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Re-reads the geometry from the record on every call, then performs the action named by
    ''' dtIndex_Form_012_Mode. Even "P" and "Q", which do nothing else, still reset the position and
    ''' size.
    ''' </summary>
    Public Sub Friend_Index_012_Control()
        Me.Top = dtIndex(dtIndex_Form_012_Entry - 1).Top
        Me.Left = dtIndex(dtIndex_Form_012_Entry - 1).Left
        Me.Width = dtIndex(dtIndex_Form_012_Entry - 1).Width
        Me.Height = dtIndex(dtIndex_Form_012_Entry - 1).Height

        Select Case dtIndex_Form_012_Mode
            Case "O"
                Me.Width = dtIndex(dtIndex_Form_012_Entry - 1).Width
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
                    Case "N", "Z"
                        ' Unlike Load, AllowDrop is first set from the Status and then forced to
                        ' False in Menu mode, so Mente mode keeps the status-based value.
                        If dtIndex(dtIndex_Form_012_Entry - 1).Status = "N" Then
                            Me.Friend_Index_Button.AllowDrop = True
                        Else
                            Me.Friend_Index_Button.AllowDrop = False
                        End If

                        Select Case dtIndex_Form_Proc_Mode
                            Case "Menu"
                                Me.Friend_Index_Button.AllowDrop = False
                                Select Case dtOption_Select_49
                                    Case 0
                                        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                                    Case 1
                                        Me.Width = 24
                                        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C"
                                End Select
                            Case "Mente"
                                dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                        End Select
                    Case Else
                        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                End Select
            ' "S" only swaps in the selection colours. The caption and icon are not rebuilt; "R"
            ' does that, which also restores the normal colours.
            Case "S"
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call Friend_Image_SetUP()
            Case "C"
                Me.Width = 24
                dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C"
            ' "E" marks the tab open and then raises the caption button's Click, so the normal
            ' click path runs. In Menu mode that ends with the tab collapsed and Mode "C".
            Case "E"
                dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T"
                ' Mode "T" is stored before the form closes and is disposed, so the record keeps
                ' that letter after the form is gone.
                dtIndex(dtIndex_Form_012_Entry - 1).Mode = "T"
                Me.Close()
                MyBase.Dispose()
            Case "P"
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the caption font, text, colours, icon and anchor shading from the current dtIndex
    ''' record. It runs at Load, on Control "R", and after every Mente check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()

        Dim ptImage_No As Integer
        Dim ptBack_No As Integer

        ' The old Font objects are held so they can be disposed after replacement. The IsNot
        ' checks dispose only when the control really received a different Font object.
        Dim ptButton_Font As Font = Me.Friend_Index_Button.Font
        Dim ptImage_Button_Font As Font = Me.Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks a 9, 9.5 or 10 point bold caption. Any other value, for example
        ' 5, writes 0 back into the shared option and uses 9 points.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(ptButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        Me.Friend_Index_Image_Button.Font = New Font(ptImage_Button_Font.FontFamily, 5.25)
        If ptButton_Font IsNot Me.Friend_Index_Button.Font Then ptButton_Font.Dispose()
        If ptImage_Button_Font IsNot Me.Friend_Index_Image_Button.Font Then ptImage_Button_Font.Dispose()

        ' "A", "D" and "H" are registered entries whose text comes from ptButton_Index. "N" and
        ' "Z" use the dtIndex_Not_Use placeholder. Any other Status changes nothing here except
        ' the anchor shading below.
        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
            Case "A", "D", "H"
                ' Index_Type "S" gives two lines. "M" appends Button_04 when Fuka_Line is "Y", and
                ' otherwise Button_03 when Comment_Line is "Y", so never both. "L" and "X" append
                ' each line independently: with both flags "Y" the caption reads 01, 02, 04, 03.
                ' Any other type keeps the previous text.
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Index_Type
                    Case "S"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                    Case "M"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Fuka_Line
                            Case "N"
                                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Comment_Line
                                    Case "N"

                                    Case "Y"
                                        Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                                End Select
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                    Case "L"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                    Case "X"
                        Me.Friend_Index_Button.Text = ptButton_Index.Button_01 & vbCrLf & ptButton_Index.Button_02
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Fuka_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_04
                        End Select
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Comment_Line
                            Case "N"

                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & ptButton_Index.Button_03
                        End Select
                End Select

                ' For "A", Color_Mode "N" colours by ID and "S" uses the custom palette. Any other
                ' Color_Mode leaves the previous colours. Only "A", "D" and "H" reach this block.
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Color_Mode
                            Case "N"
                                ' These ID groups match the click handler: "F" and "W" open as
                                ' folders, "C" opens the control panel, and "L" and "U" start the
                                ' path directly.
                                Select Case dtIndex(dtIndex_Form_012_Entry - 1).ID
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
                                ' Color_B_No and Color_F_No are one-based indexes into
                                ' dtIndex_Color, and zero or less keeps the current colour. For
                                ' example, Color_B_No = 3 reads dtIndex_Color(2) for the ARGB
                                ' values. ptBack_No is reused for the foreground index.
                                If dtIndex(dtIndex_Form_012_Entry - 1).Color_B_No > 0 Then
                                    ptBack_No = dtIndex(dtIndex_Form_012_Entry - 1).Color_B_No
                                    Me.Friend_Index_Button.BackColor = Color.FromArgb(dtIndex_Color(ptBack_No - 1).Color_A_No,
                                                                                      dtIndex_Color(ptBack_No - 1).Color_R_No,
                                                                                      dtIndex_Color(ptBack_No - 1).Color_G_No,
                                                                                      dtIndex_Color(ptBack_No - 1).Color_B_No)
                                End If
                                If dtIndex(dtIndex_Form_012_Entry - 1).Color_F_No > 0 Then
                                    ptBack_No = dtIndex(dtIndex_Form_012_Entry - 1).Color_F_No
                                    Me.Friend_Index_Button.ForeColor = Color.FromArgb(dtIndex_Color(ptBack_No - 1).Color_A_No,
                                                                                      dtIndex_Color(ptBack_No - 1).Color_R_No,
                                                                                      dtIndex_Color(ptBack_No - 1).Color_G_No,
                                                                                      dtIndex_Color(ptBack_No - 1).Color_B_No)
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

                ' Image_Number is a one-based index into whichever icon table Image_ID selects
                ' below.
                ptImage_No = dtIndex(dtIndex_Form_012_Entry - 1).Image_Number
                ' A check mark ("C") shows image 9 from the main form's ImageList and overrides
                ' any icon. Otherwise a deleted entry shows image 7. Otherwise Image_ID "A", "F",
                ' "I" or "P" picks the table, and any other value clears the image.
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
                            Case "D"
                                Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(7)
                            Case Else
                                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Image_ID
                                    Case "A"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(ptImage_No - 1).Image
                                    Case "F"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(ptImage_No - 1).Image
                                    Case "I"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtImage(ptImage_No - 1).Image
                                    Case "P"
                                        Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(ptImage_No - 1).Image
                                    Case Else
                                        Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            ' Unregistered "N" entries take their text, colours and optional icon from
            ' dtIndex_Not_Use. Index_Icon_Mode "S" shows its image, and Index_Text_Mode "C"
            ' centres the text while any other value left-aligns it. Registered statuses never set
            ' TextAlign, so they keep whatever alignment was last applied.
            Case "N"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtIndex_Not_Use.Index_Color
                Me.Friend_Index_Button.ForeColor = dtIndex_Not_Use.Index_Color_Font
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Me.Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Case Else
                        Me.Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End Select
            ' Same placeholder handling as "N", except that the delete colours are used instead of
            ' the placeholder colours.
            Case "Z"
                Me.Friend_Index_Button.Text = dtIndex_Not_Use.Index_Text
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Delete_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Delete_Font
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).Check
                    Case "C"
                        Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Form.Friend_Control_ImageList.Images.Item(9)
                    Case Else
                        Select Case dtIndex_Not_Use.Index_Icon_Mode
                            Case "S"
                                Me.Friend_Index_Image_Button.BackgroundImage = dtIndex_Not_Use.Index_Icon_Image
                            Case Else
                                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
                Select Case dtIndex_Not_Use.Index_Text_Mode
                    Case "C"
                        Me.Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                    Case Else
                        Me.Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                End Select
        End Select

        ' The image button background is grey for Anchor "A" and black for anything else. Its text
        ' is cleared so only the background image shows.
        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Anchor
            Case "A"
                Me.Friend_Index_Image_Button.BackColor = Color.Gray
            Case Else
                Me.Friend_Index_Image_Button.BackColor = Color.Black
        End Select
        Me.Friend_Index_Image_Button.Text = ""

    End Sub
    ''' <summary>
    ''' In Menu mode, hovering over the form or either button opens a registered entry to its stored
    ''' width. Unregistered entries stay as they are, and Mente mode ignores hovering.
    ''' </summary>
    Private Sub Friend_Index_012_Form_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, Friend_Index_Button.MouseEnter, Friend_Index_Image_Button.MouseEnter

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_012_Entry - 1).Status = "N" Or
                    dtIndex(dtIndex_Form_012_Entry - 1).Status = "Z" Then

                Else
                    Me.Width = dtIndex(dtIndex_Form_012_Entry - 1).Width
                    dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                End If
            Case "Mente"


        End Select
    End Sub
    ''' <summary>
    ''' The caption button stays disabled while the mode handler runs and is re-enabled afterwards.
    ''' Proc modes other than "Menu" and "Mente" do nothing.
    ''' </summary>
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Me.Friend_Index_Button.Enabled = False

        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                Call Friend_Index_Button_Click_Proc_Menu()
            Case "Mente"
                Call Friend_Index_Button_Click_Proc_Mente()
        End Select

        Me.Friend_Index_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' Launches the target chosen by Status and ID. A successful start records the path through
    ''' dtHistory_Add_Path and the history update. A failed start shows a short warning placed at
    ''' the form's right edge (Left + Width). Whatever the outcome, the tab then collapses and the
    ''' menu form is asked to close its index forms.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()
        Dim psProc_Info As New ProcessStartInfo

        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(dtIndex_Form_012_Entry - 1).ID
                    Case "F", "W"
                        ' With dtOption_Select_29 = 0 the folder opens in the bundled filer. The
                        ' path is not placed on the command line; it goes into dtOption_Folder_01
                        ' and is saved before the start, so the save must come first. Any other
                        ' value hands the path to EXPLORER.EXE.
                        Select Case dtOption_Select_29
                            Case 0
                                dtOption_Folder_01 = dtIndex(dtIndex_Form_012_Entry - 1).Path
                                Call Friend_Module_Registry_Sub_Folder_Save()

                                psProc_Info.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                                psProc_Info.Arguments = "1 REG"

                                Try
                                    System.Diagnostics.Process.Start(psProc_Info)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_012_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_012_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_012_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select

                    ' Opening the control panel writes no history entry.
                    Case "C"

                        Try
                            System.Diagnostics.Process.Start("control.exe")
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W " & "コントロールパネルの展開" & vbCrLf &
                                          "コントロールパネルにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try

                    ' For "L" and "U" the stored Path itself is passed to Process.Start.
                    Case "L", "U"
                        Try
                            System.Diagnostics.Process.Start(dtIndex(dtIndex_Form_012_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(dtIndex_Form_012_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()
                        Catch ex As Exception
                            dtShort_Msg_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + Me.Width
                            dtShort_Msg_Width = 350
                            dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    ' With Image_ID "P", the dtParg_Icon entry supplies the program path and the
                    ' record path becomes its argument. Wrapping it in quotes keeps a path such as
                    ' C:\My Docs\a.txt as one argument. This also overwrites the shared
                    ' dtParg_Icon_Entry.
                    Case "D"
                        Select Case dtIndex(dtIndex_Form_012_Entry - 1).Image_ID
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(dtIndex_Form_012_Entry - 1).Image_Number

                                psProc_Info.FileName = dtParg_Icon(dtParg_Icon_Entry - 1).Path
                                psProc_Info.Arguments = """" & dtIndex(dtIndex_Form_012_Entry - 1).Path & """"
                                Try
                                    System.Diagnostics.Process.Start(psProc_Info)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_012_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                                                  "登録されたフォルダにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", dtIndex(dtIndex_Form_012_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(dtIndex_Form_012_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Msg_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + Me.Width
                                    dtShort_Msg_Width = 350
                                    dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted and unregistered entries launch nothing and show a 300-pixel-wide warning
            ' instead.
            Case "D"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
            Case "N", "Z"
                dtShort_Msg_Top = Me.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W " & "ショートカットの実行" & vbCrLf &
                              "未登録のエントリです。"
                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        ' Every Menu click ends collapsed, whether the launch succeeded, failed or was refused.
        Me.Width = 24
        dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C"

        Call Friend_Menu_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Toggles the record's Check between "C" and a single space, then redraws so the image button
    ''' shows or drops the check image.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Mente()

        If dtIndex(dtIndex_Form_012_Entry - 1).Check = "C" Then
            dtIndex(dtIndex_Form_012_Entry - 1).Check = " "
        Else
            dtIndex(dtIndex_Form_012_Entry - 1).Check = "C"
        End If

        Call Friend_Image_SetUP()

    End Sub
    ''' <summary>
    ''' In Menu mode the image button toggles the tab between its stored width (Mode "O") and 24
    ''' pixels (Mode "C"). In Mente mode it does nothing.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Select Case dtIndex_Form_Proc_Mode
            Case "Menu"
                If dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C" Then
                    Me.Width = dtIndex(dtIndex_Form_012_Entry - 1).Width
                    dtIndex(dtIndex_Form_012_Entry - 1).Mode = "O"
                Else
                    Me.Width = 24
                    dtIndex(dtIndex_Form_012_Entry - 1).Mode = "C"
                End If

            Case "Mente"

        End Select
    End Sub
    ''' <summary>
    ''' Only the right button counts. In Menu mode registered entries open the property view and
    ''' unregistered ones are ignored; Mente mode always goes to the update routine, which does its
    ''' own status check.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Select Case dtIndex_Form_Proc_Mode
                Case "Menu"
                    Select Case dtIndex(dtIndex_Form_012_Entry - 1).Status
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
    ''' Refuses unregistered entries. Otherwise it copies the record and caption text into the
    ''' globals the update dialog edits and shows the dialog modally. Only a return value of "N"
    ''' copies both back and asks the maintenance form to close its index forms; any other value
    ''' discards the edits.
    ''' </summary>
    Private Sub Friend_Index_Button_Right_Clock_Proc()
        If dtIndex(dtIndex_Form_012_Entry - 1).Status = "N" Or
           dtIndex(dtIndex_Form_012_Entry - 1).Status = "Z" Then

            dtShort_Msg_Top = Me.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*W " & "インデックスのメンテナンス" & vbCrLf &
                          "未使用のインデックスはメンテナンスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        Else
            dtUpdate_Form_Call_Top = Me.Top
            dtUpdate_Form_Call_Left = Me.Left
            dtUpdate_Form_Call_Width = Me.Width
            dtIndex_Update = dtIndex(dtIndex_Form_012_Entry - 1)
            dtButton_Edit = ptButton_Index

            ' ShowDialog blocks until the dialog closes. Disposing the default instance makes the
            ' next access create a fresh form.
            Call Friend_Mente_Index_Update_Form.ShowDialog()
            Call Friend_Mente_Index_Update_Form.Dispose()

            If dtUpdate_Form_Return = "N" Then
                dtIndex(dtIndex_Form_012_Entry - 1) = dtIndex_Update
                ptButton_Index = dtButton_Edit
                Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Hands a copy of the record to the property form through dtIndex_Property and shows that form
    ''' non-modally, so this handler returns at once.
    ''' </summary>
    Private Sub Friend_Index_Button_Index_プロパティ_Proc()

        dtIndex_Property = dtIndex(dtIndex_Form_012_Entry - 1)

        Call Friend_Property_Messge_Form.Show()

    End Sub
    ''' <summary>
    ''' Only file-list drops set the Copy effect; any other data leaves the effect unset, so the
    ''' drop is not accepted.
    ''' </summary>
    Private Sub Friend_Index_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Stops any pending timer so an earlier drop cannot be processed with half-rebuilt data. It
    ''' then collects up to two existing paths into dtDrop_Path, so that array needs at least two
    ''' elements. Paths that are neither a folder nor a file are skipped. Registration itself runs
    ''' later in the Tick handler.
    ''' </summary>
    Private Sub Friend_Index_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Index_Button.DragDrop

        Call Friend_Drop_Timer_012.Stop()
        Friend_Drop_Timer_012.Enabled = False

        dtDrop_Index_Status = "N"
        dtDrop_Index_Use_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim folder As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For Each file As String In folder
                If Directory.Exists(file) Then
                    '登録対象がフォルダだった時の処理
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "P"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = file
                ElseIf System.IO.File.Exists(file) Then
                    '登録対象がファイルだった時の処理
                    dtDrop_Index_Use_Entry = dtDrop_Index_Use_Entry + 1
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Mode = "F"
                    dtDrop_Path(dtDrop_Index_Use_Entry - 1).Path = file
                End If

                ' Collection stops at the second valid path and dtDrop_Index_Status becomes "O".
                ' For example, with three folders dropped the third is never examined.
                If dtDrop_Index_Use_Entry > 1 Then
                    dtDrop_Index_Status = "O"
                    Exit For
                End If
            Next

            e.Effect = DragDropEffects.Copy
        End If

        ' A one-shot 500 ms delay; the Tick handler stops the timer again before doing anything.
        Friend_Drop_Timer_012.Interval = 500
        Friend_Drop_Timer_012.Enabled = True

    End Sub

    ''' <summary>
    ''' Registers the dropped item into this slot when at least one valid path was collected;
    ''' otherwise it shows a warning.
    ''' </summary>
    Private Sub Friend_Drop_Timer_012_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer_012.Tick
        Call Friend_Drop_Timer_012.Stop()
        Friend_Drop_Timer_012.Enabled = False

        If dtDrop_Index_Use_Entry > 0 Then
            '登録対象がある時

            dtDrop_Index_Use_Entry = 1 '   フォームごとのIndexは１になる

            ' Even when two paths were collected the count is forced to 1, so only the first
            ' dropped path is registered and the loop below runs once.
            Call Friend_Module_Master_Index_Height_Size_Make()

            For dtDrop_Index_Entry = 1 To dtDrop_Index_Use_Entry
                dtIndex_Drop(dtDrop_Index_Entry - 1).Path = dtDrop_Path(dtDrop_Index_Entry - 1).Path

                ' The new index and button builders work on dtIndex_Param, so it is loaded first
                ' and copied back into dtIndex_Drop afterwards.
                dtIndex_Param = dtIndex_Drop(dtDrop_Index_Entry - 1)

                Call Friend_Module_New_Index_Make()
                Call Friend_Module_New_Index_Button_Make()

                dtIndex_Drop(dtDrop_Index_Entry - 1) = dtIndex_Param

            Next

            ' The whole record is overwritten by the newly built one, so the Anchor is reapplied:
            ' "A" stays "A" and anything else becomes "N".
            Select Case dtIndex(dtIndex_Form_012_Entry - 1).Anchor
                Case "A"
                    dtIndex(dtIndex_Form_012_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_012_Entry - 1).Anchor = "A"
                Case Else
                    dtIndex(dtIndex_Form_012_Entry - 1) = dtIndex_Drop(0)
                    dtIndex(dtIndex_Form_012_Entry - 1).Anchor = "N"
            End Select
            Call Folder_Mente_Form.Friend_Public_Sub_Index_Close_Reqest()

        Else
            '登録対象がない時
            dtShort_Msg_Top = Me.Top
            ' The warning sits 36 pixels from the form's left edge rather than at its right edge.
            dtShort_Msg_Left = Me.Left + 36
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W " & "インデックスに登録する情報がありません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End If

    End Sub

End Class
