' Shows one entry of the shared dtIndex array as a small window with a text button and an image
' button. The window's position, size, caption, colors and image come from that entry and from
' global option settings. The entry number and a one-letter mode are read from
' dtIndex_Form_013_Entry and dtIndex_Form_013_Mode at load and again on every
' Friend_Index_013_Control call, so callers set those two globals first. Friend_Image_SetUP builds
' the visible content. The click and right-click handlers open the entry's path, toggle its check
' flag, or turn a menu choice into a file request that other forms carry out through shared
' globals.
Imports Microsoft.VisualBasic.FileIO
Imports System
Imports System.IO
Imports System.Diagnostics
Imports System.Drawing
Imports System.Windows.Forms

Public Class Friend_Index_013_Form

    ''' <summary>
    ''' 1-based number of this form's entry in dtIndex. Every lookup subtracts one, so the value
    ''' must be at least 1 before Friend_Image_SetUP or any handler runs.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Load acts only on "C" and "O". Friend_Index_013_Control dispatches on "O", "S", "R", "P",
    ''' "G", "E" and "T", and "Q" does nothing there.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' Entry and mode must be copied before Friend_Image_SetUP, because that routine reads dtIndex
    ''' through pvIndex_Entry.
    ''' </summary>
    Private Sub Friend_Index_013_Form_Load(sender As Object,
               e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_013_Entry
        pvIndex_Mode = dtIndex_Form_013_Mode

        ' The form itself takes the global form colors, while the buttons get their colors later
        ' from the entry's status.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The stored bounds are converted with CInt, which rounds half to even, so a stored 10.5
        ' becomes 10 and 11.5 becomes 12.
        Me.Top = CInt(dtIndex(pvIndex_Entry - 1).Top)
        Me.Left = CInt(dtIndex(pvIndex_Entry - 1).Left)
        Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
        Me.Height = CInt(dtIndex(pvIndex_Entry - 1).Height)

        ' The process ID is appended in parentheses, so process 1234 gives the title
        ' Friend_of_Filer_Index_013(1234).
        Text = "Friend_of_Filer_Index_013(" & CStr(dtProgram_Process_ID) & ")"

        Friend_Image_SetUP()

        ' "C" narrows only the window to 24 pixels and leaves the stored Width alone, so a later
        ' "O" signal can restore the full width. Both cases write the mode back into the entry;
        ' other letters leave the entry's Mode unchanged.
        Select Case pvIndex_Mode
            Case "C"
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select

    End Sub
    '別のスレッドからの呼び出し
    Public Sub Friend_Index_013_Control()

        ' Both globals are re-read on each call, so one form instance can be pointed at a
        ' different entry. The bounds are reset from that entry before the mode action, which also
        ' undoes a collapsed "C" width.
        pvIndex_Entry = dtIndex_Form_013_Entry
        pvIndex_Mode = dtIndex_Form_013_Mode

        Me.Top = CInt(dtIndex(pvIndex_Entry - 1).Top)
        Me.Left = CInt(dtIndex(pvIndex_Entry - 1).Left)
        Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
        Me.Height = CInt(dtIndex(pvIndex_Entry - 1).Height)

        Select Case pvIndex_Mode

            Case "O"    'オープン
                ' An opened window keeps the entry's full stored width, and the entry is marked
                ' "O".
                Me.Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"    '色交換
                ' "S" recolors only the text button with the selection colors. An "R" signal later
                ' rebuilds everything through Friend_Image_SetUP, which restores the status-based
                ' colors.
                Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Friend_Image_SetUP()
            Case "P"    'インデックスボタンのエミュレーション
                ' Emulates a click on the image button, which toggles the entry's Check flag and
                ' redraws the image.
                Friend_Index_Image_Button.PerformClick()
            Case "G"
                ' Opens the same right-click menu as a right mouse press on the text button.
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"
                ' The entry is marked open before the emulated click, and the click then runs the
                ' normal open logic in Friend_Index_Button_Click_Proc_Menu.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Friend_Index_Button.PerformClick()
            Case "T"
                ' Close is followed by Dispose, so this instance cannot be shown again after a "T"
                ' signal.
                Close()
                MyBase.Dispose()
            Case "Q"
        End Select

    End Sub
    'フォルダーイメージ
    Private Sub Friend_Image_SetUP()


        ' The current fonts are kept so their families can be reused. A replaced font is disposed
        ' only when it is neither the form's own Font nor still assigned to its button, because
        ' controls share the form's font object by default.
        Dim FontBig As Font = Friend_Index_Button.Font
        Dim FontSmall As Font = Friend_Index_Image_Button.Font

        ' dtOption_Select_25 picks the bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt.
        ' Any other value, for example 5, is reset to 0 in the global itself and uses 9 pt.
        Select Case dtOption_Select_25
            Case 0
                Friend_Index_Button.Font = New Font(FontBig.FontFamily,
                 9, FontStyle.Bold)
            Case 1
                Friend_Index_Button.Font = New Font(FontBig.FontFamily,
                 9.5, FontStyle.Bold)
            Case 2
                Friend_Index_Button.Font = New Font(FontBig.FontFamily,
                 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Index_Button.Font = New Font(FontBig.FontFamily,
                 9, FontStyle.Bold)
        End Select

        ' The image button always uses 7.25 pt regular in its existing family, whatever the size
        ' option is.
        Friend_Index_Image_Button.Font = New Font(FontSmall.FontFamily,
         7.25)
        If FontBig IsNot Me.Font AndAlso FontBig IsNot Friend_Index_Button.Font Then FontBig.Dispose()
        If FontSmall IsNot Me.Font AndAlso FontSmall IsNot Friend_Index_Image_Button.Font Then FontSmall.Dispose()

        ' Content is built only for statuses "A", "D" and "H". Any other status leaves the
        ' caption, colors and image exactly as they were.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "D", "H"

                ' Index_Type sets the number of caption lines. "F" shows Button_01 alone, and "S"
                ' shows Button_01 and Button_02, plus Button_04 when Fuka_Line is "Y". "M" and "L"
                ' add Button_03 when Comment_Line is "Y", then Button_04 when Fuka_Line is "Y".
                ' For example, "M" with both flags "Y" gives four CrLf-separated lines; an unknown
                ' type keeps the previous text.
                Select Case dtIndex(pvIndex_Entry - 1).Index_Type
                    Case "F"
                        Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Friend_Index_Button.Text =
                         dtIndex(pvIndex_Entry - 1).Button_01 & ControlChars.CrLf &
                         dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text =
                                 Friend_Index_Button.Text & ControlChars.CrLf &
                                 dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    Case "M"
                        Friend_Index_Button.Text =
                     dtIndex(pvIndex_Entry - 1).Button_01 & ControlChars.CrLf &
                     dtIndex(pvIndex_Entry - 1).Button_02

                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text =
                                 Friend_Index_Button.Text & ControlChars.CrLf &
                                 dtIndex(pvIndex_Entry - 1).Button_03
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text =
                    Friend_Index_Button.Text & ControlChars.CrLf &
                        dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                    Case "L"

                        Friend_Index_Button.Text =
                     dtIndex(pvIndex_Entry - 1).Button_01 & ControlChars.CrLf &
                     dtIndex(pvIndex_Entry - 1).Button_02


                        Select Case dtIndex(pvIndex_Entry - 1).Comment_Line
                            Case "Y"
                                Friend_Index_Button.Text =
                                 Friend_Index_Button.Text & ControlChars.CrLf &
                                 dtIndex(pvIndex_Entry - 1).Button_03
                        End Select

                        Select Case dtIndex(pvIndex_Entry - 1).Fuka_Line
                            Case "Y"
                                Friend_Index_Button.Text =
                                 Friend_Index_Button.Text & ControlChars.CrLf &
                                 dtIndex(pvIndex_Entry - 1).Button_04
                        End Select

                End Select

                ' Colors follow the status. "A" depends on Color_Mode, "D" uses the delete colors,
                ' and "H" uses the hold colors. A Color_Mode other than "N" or "S" leaves the
                ' colors unchanged.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "A"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            Case "N"
                                ' In "N" mode the entry ID chooses a color set: "F" uses the
                                ' folder colors, "L" the shortcut colors, and any other ID the
                                ' file colors.
                                Select Case dtIndex(pvIndex_Entry - 1).ID
                                    Case "F"

                                        Friend_Index_Button.BackColor =
                                 dtOption_Color_Index_Folder_Back

                                        Friend_Index_Button.ForeColor =
                                 dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        Friend_Index_Button.BackColor =
                                 dtOption_Color_Shcat_Button

                                        Friend_Index_Button.ForeColor =
                                 dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        Friend_Index_Button.BackColor =
                                 dtOption_Color_Index_File_Back

                                        Friend_Index_Button.ForeColor =
                                 dtOption_Color_Index_File_Font
                                End Select
                            Case "S"


                                ' "S" mode uses the entry's own ARGB components. Color.FromArgb
                                ' throws ArgumentException if any component lies outside 0 to 255.
                                Friend_Index_Button.BackColor =
                         Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_B_A_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_B_R_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_B_G_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_B_B_No)

                                Friend_Index_Button.ForeColor =
                         Color.FromArgb(dtIndex(pvIndex_Entry - 1).Colro_F_A_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_F_R_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_F_G_No,
                                        dtIndex(pvIndex_Entry - 1).Colro_F_B_No)
                        End Select

                    Case "D"
                        Friend_Index_Button.BackColor =
                     dtOption_Color_Index_Delete_Back

                        Friend_Index_Button.ForeColor =
                     dtOption_Color_Index_Delete_Font
                    Case "H"

                        Friend_Index_Button.BackColor =
                 dtOption_Color_Index_Hold_Back

                        Friend_Index_Button.ForeColor =
                 dtOption_Color_Index_Hold_Font
                    Case Else
                        Friend_Index_Button.BackColor =
                     dtOption_Color_Index_Hold_Back

                        Friend_Index_Button.ForeColor =
                     dtOption_Color_Index_Hold_Font
                End Select

                ' Image_Number is 1-based within whichever image table Image_ID selects below.
                Dim pvIamage_No As Integer = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A checked entry takes precedence over status and Image_ID and shows ImageList
                ' image 9. Otherwise a deleted entry shows image 7, and any other status takes its
                ' image from a table.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        Friend_Index_Image_Button.BackgroundImage =
                            Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                Friend_Index_Image_Button.BackgroundImage =
                            Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
                            Case Else
                                ' "A", "F", "I" and "P" pick dtIcon_ABC, dtIcon_Folder, dtImage
                                ' and dtParg_Icon respectively. For example, "F" with Image_Number
                                ' 3 shows dtIcon_Folder(2).
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "A"
                                        Friend_Index_Image_Button.BackgroundImage =
                                     dtIcon_ABC(pvIamage_No - 1).Image
                                    Case "F"
                                        Friend_Index_Image_Button.BackgroundImage =
                                     dtIcon_Folder(pvIamage_No - 1).Image
                                    Case "I"
                                        Friend_Index_Image_Button.BackgroundImage =
                                     dtImage(pvIamage_No - 1).Image
                                    Case "P"
                                        Friend_Index_Image_Button.BackgroundImage =
                                     dtParg_Icon(pvIamage_No - 1).Image
                                    ' An unrecognised Image_ID clears the image instead of keeping
                                    ' the old one.
                                    Case Else
                                        Friend_Index_Image_Button.BackgroundImage =
                                Nothing
                                End Select
                        End Select
                End Select

        End Select

    End Sub
    'インデックスボタンクリック(通常左クリック)
    Private Sub Friend_Index_Button_Click(sender As Object,
                  e As EventArgs) Handles Friend_Index_Button.Click

        ' The same routine is reached from the "E" signal through PerformClick.
        Friend_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Opens the entry according to its status and ID. Every path except the folder case, which
    ''' exits early, ends by asking the main filer form to close the index, including unknown IDs
    ''' and statuses.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()

        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "A", "H"
                Select Case dtIndex(pvIndex_Entry - 1).ID

                    Case "F"

                        ' A folder is loaded into the main filer by filling the drop globals and
                        ' calling its drag-drop routine. Status "N", mode "P" and entry 1 are the
                        ' same values used to refresh the main view after a file request. The path
                        ' is added to history afterwards, and the early exit skips the close
                        ' request at the end.
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Friend_Module_History_Data_Update()
                        Exit Sub

                    Case "L"
                        Try
                            ' A shortcut path is handed to Process.Start on its own. History is
                            ' updated only when the start succeeds, because the update sits inside
                            ' the Try.
                            Process.Start(dtIndex(pvIndex_Entry - 1).Path)

                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Friend_Module_History_Data_Update()

                        Catch ex As Exception

                            ' The warning is placed at the form's top and 100 pixels to its right.
                            ' CShort throws OverflowException if a coordinate exceeds the Int16
                            ' range.
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                        "登録されたショートカットにアクセスできません。"

                            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                        End Try

                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' With Image_ID "P", Image_Number selects a dtParg_Icon entry
                                ' whose Path is the program to run. The entry's path is passed
                                ' wrapped in double quotes, so C:\My Docs\a.txt arrives as the
                                ' single argument "C:\My Docs\a.txt".
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                  """" & dtIndex(pvIndex_Entry - 1).Path & """")

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()

                                Catch ex As Exception
                                    dtShort_Mag_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                            "登録されたファイルにアクセスできません。"

                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Any other image type for an ID "D" entry hands the path to
                                    ' EXPLORER.EXE.
                                    Process.Start("EXPLORER.EXE",
                                 dtIndex(pvIndex_Entry - 1).Path)

                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Friend_Module_History_Data_Update()
                                Catch ex As Exception
                                    dtShort_Mag_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                            "登録されたファイルにアクセスできません。"

                                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry only produces a warning, then still reaches the close request below.
            Case "D"
                dtShort_Mag_Top = CShort(Me.Top)
                dtShort_Msg_Left = CShort(Me.Left + 100)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
           "削除されたショートカットです。"

                Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        End Select

        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()

    End Sub

    'Logicボタンクリック(通常左クリック)
    Private Sub Friend_Index_Image_Button_Click(sender As Object,
                e As EventArgs) Handles Friend_Index_Image_Button.Click


        ' Check toggles between "C" and a single space, and any value other than "C" becomes "C".
        If CStr(dtIndex(pvIndex_Entry - 1).Check) = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' The new flag is copied to the dtFolder_Data_Dmy row named by Folder_Entry so both arrays
        ' agree. The image is then rebuilt so the checked image appears or disappears.
        Dim pvFolder_Entry As Integer = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(pvFolder_Entry - 1).Check =
         dtIndex(pvIndex_Entry - 1).Check

        Friend_Image_SetUP()

    End Sub
    '左ボタン
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object,
                e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown

        ' A right press on the image button is passed to the main form's button routine. Other
        ' buttons are ignored here, and a left click reaches the Click handler instead.
        Select Case e.Button
            Case MouseButtons.Right '右ボタン
                Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
            Case Else
        End Select

    End Sub
    '左ボタン
    Private Sub Friend_Index_Button_MouseDown(sender As Object,
                e As MouseEventArgs) Handles Friend_Index_Button.MouseDown

        Select Case e.Button
            Case MouseButtons.Right '右ボタン
                Friend_Index_Button_MouseDown_Sub_Proc()
            Case Else
        End Select

    End Sub
    ''' <summary>
    ''' Builds a right-click menu from the ID of the entry's row in dtFolder_Data_Dmy: "P" gets the
    ''' folder menu and "F" the file menu. The choice comes back from the modal
    ''' Friend_Left_Menu_Form in dtLeft_Form_Select and is turned into a request string in
    ''' dtFile_Call_Reqest. That string is executed below, partly through Friend_File_Access_Form.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()

        Dim psInfo As New ProcessStartInfo()

        ' The request is cleared first, so an ID other than "P" or "F" leaves it empty and the
        ' final Select does nothing.
        dtFile_Call_Reqest = ""

        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name =
            dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name

        Select Case dtFile_Call_Index_ID

            Case "P"
                ' The cooperation lookup fills drCooperation_Entry. When it is positive the menu
                ' gets an item count of 8 instead of 7, so the last item, index 7, is offered only
                ' then.
                Friend_Module_Registry_Sub_Cooperation_Input()
                If drCooperation_Entry > 0 Then '登録あり
                    dtLeft_Form_Req_Menu_Entry = 8
                Else            '登録なし
                    dtLeft_Form_Req_Menu_Entry = 7
                End If

                dtLeft_Form_Title = "インデックス右クリックメニュー"

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・新たなファィラーで開く　"
                dtLeft_Form_Menu(2) = "・Windowsのファイラーで開く　"
                dtLeft_Form_Menu(3) = "・フォルダの削除　"
                dtLeft_Form_Menu(4) = "・フォルダのコピー　"
                dtLeft_Form_Menu(5) = "・フォルダのリネーム　"
                dtLeft_Form_Menu(6) = "・フォルダの切り取り　"
                dtLeft_Form_Menu(7) = "・フォルダ、ファイルの貼り付け　"

                dtLeft_Form_Req_Top = CShort(Me.Top)
                dtLeft_Form_Req_Left = CShort(Me.Left + 250)

                Friend_Left_Menu_Form.ShowDialog()

                ' The default is "Skip", so selection 0 or 1, or any unlisted value, runs nothing.
                ' Selections are one higher than the menu index: choosing dtLeft_Form_Menu(3)
                ' arrives as 4 and becomes "Delete".
                dtFile_Call_Reqest = "Skip"
                Select Case dtLeft_Form_Select
                    Case 0, 1
                    Case 2
                        dtFile_Call_Reqest = "New Filer"
                    Case 3
                        dtFile_Call_Reqest = "Goto Filer"
                    Case 4
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 5
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 6
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 7
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"

                    Case 8
                        dtFile_Call_Reqest = "Paste"
                        dtFile_Call_Reqest_Msg = "(ファイルの貼り付け)"

                End Select

            Case "F"

                dtLeft_Form_Req_Menu_Entry = 5

                dtLeft_Form_Menu(0) = "・本サブメニューを閉じる　"
                dtLeft_Form_Menu(1) = "・ファイルの削除　"
                dtLeft_Form_Menu(2) = "・ファイルのコピー　"
                dtLeft_Form_Menu(3) = "・ファイルのリネーム　"
                dtLeft_Form_Menu(4) = "・ファイルの切り取り　"

                dtLeft_Form_Req_Top = CShort(Me.Top)
                dtLeft_Form_Req_Left = CShort(Me.Left + 250)

                Friend_Left_Menu_Form.ShowDialog()

                ' The same one-higher mapping applies here, so dtLeft_Form_Menu(1) arrives as 2
                ' and becomes "Delete". No default is set in this branch, so 0, 1 or another value
                ' keeps the empty request.
                Select Case dtLeft_Form_Select
                    Case 2
                        dtFile_Call_Reqest = "Delete"
                        dtFile_Call_Reqest_Msg = "(ファイルの削除)"
                    Case 3
                        dtFile_Call_Reqest = "Copy"
                        dtFile_Call_Reqest_Msg = "(ファイルのコピー)"
                    Case 4
                        dtFile_Call_Reqest = "ReName"
                        dtFile_Call_Reqest_Msg = "(ファイルのリネーム)"
                    Case 5
                        dtFile_Call_Reqest = "Cut"
                        dtFile_Call_Reqest_Msg = "(ファイルの切り取り)"
                    Case 0, 1

                End Select
        End Select

        ' Executes the chosen request. "New Filer" stores the folder path in dtOption_Folder_02
        ' and saves it before starting Friend_of_Filer.exe from dcProgram_Home_Dir with the
        ' arguments "2 REG".
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Friend_Module_Registry_Sub_Folder_Save()
                psInfo.FileName = dcProgram_Home_Dir & "\Friend_of_Filer.exe"
                psInfo.Arguments = "2" & " " & "REG"
                Try
                    Process.Start(psInfo)
                Catch ex As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
     "登録されたフォルダにアクセスできません。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            Case "Goto Filer"
                Try
                    ' "Goto Filer" opens the index entry's own path in EXPLORER.EXE, not the
                    ' dtFolder_Data_Dmy path.
                    Process.Start("EXPLORER.EXE",
                     dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
            "登録されたフォルダにアクセスできません。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try

            ' Delete, Copy, ReName, Cut and Paste are all carried out by Friend_File_Access_Form,
            ' which reads the dtFile_Call globals set above.
            Case "Delete", "Copy", "ReName", "Cut", "Paste"

                Select Case dtFile_Call_Reqest

                    Case "ReName"
                        ' The rename dialog receives this entry's bounds through globals before it
                        ' opens.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height

                        Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty name after the dialog means the rename was abandoned. The sub
                        ' exits before the file access form and the main view refresh.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If

                    Case "Paste"
                        ' A paste targets the path of the entry's folder row.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path

                End Select

                Friend_File_Access_Form.ShowDialog()

                ' A result status of "N" produces an information message. It includes the
                ' operation text stored in dtFile_Call_Reqest_Msg when the choice was mapped.
                If dtFile_IO_Status = "N" Then

                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & ControlChars.CrLf &
                            "リクエストを実行しました。"

                    Friend_Short_Msg_Form.Friend_Short_Msg_Control()

                End If
                ' Copy and Cut do not reload the main view. Delete, ReName and Paste reload it
                ' from dtFolder_Call_Path through the same drag-drop routine used for a folder
                ' click.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        'メイン画面の更新
                        dtDrop_Index_Status = "N"
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = dtFolder_Call_Path
                        dtDrop_Index_Entry = 1
                        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select

        End Select

    End Sub
End Class
