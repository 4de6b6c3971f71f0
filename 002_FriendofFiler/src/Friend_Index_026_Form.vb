' Displays one entry of the shared dtIndex array as a tile made of a text button and an image
' button. On Load and on each Friend_Index_026_Control call, the form reads the entry number and
' mode from dtIndex_Form_026_Entry and dtIndex_Form_026_Mode, places itself at the entry's stored
' bounds, then acts on the mode. Friend_Image_SetUP rebuilds the fonts, text, colors and icon from
' the entry. A left click opens the entry's path and then asks the main form to close the index. A
' right click builds a menu in shared dtLeft_Form_* values, and the chosen file operation is
' passed to other forms through shared dtFile_Call_* values. Callers must set the shared entry and
' mode before loading the form or calling Friend_Index_026_Control.
Option Explicit On
Public Class Friend_Index_026_Form
    ''' <summary>
    ''' 1-based entry number. Every dtIndex access subtracts 1, so entry 1 reads dtIndex(0). The
    ''' value must be at least 1.
    ''' </summary>
    Dim pvIndex_Entry As Integer                    'Indexポインタ(DATA）
    Dim pvIndex_Mode As Char                        'Indexステータス（DATA）
    Private Sub Friend_Index_026_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Copies the shared values into fields. The click and menu handlers read only
        ' pvIndex_Entry, so they keep acting on this entry even after the shared values are
        ' rewritten.
        pvIndex_Entry = dtIndex_Form_026_Entry
        pvIndex_Mode = dtIndex_Form_026_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size come from the entry's stored bounds, converted to Integer.
        Me.Top = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Top)
        Me.Left = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Left)
        Me.Width = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Width)
        Me.Height = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Height)
        Me.Text = "Friend_of_Filer_Index_026" & "(" & dtProgram_Process_ID & ")"
        ' Must run after pvIndex_Entry is set, because Friend_Image_SetUP reads dtIndex through
        ' it.
        Friend_Image_SetUP()

        ' Load handles only "C" and "O". Any other mode keeps the width taken from the entry and
        ' leaves the entry's Mode unchanged.
        Select Case pvIndex_Mode
            Case "C"   'Close--------------------------------------------------------------
                ' Closed mode narrows the tile to 24 pixels, overriding the width just applied. It
                ' records "C" in the entry.
                Me.Width = 24
                dtIndex(pvIndex_Entry - 1).Mode = "C"
            Case "O"   'Open---------------------------------------------------------------
                dtIndex(pvIndex_Entry - 1).Mode = "O"
        End Select


    End Sub
    ''' <summary>
    ''' Re-entry point for other code. It re-reads the shared entry and mode, so it can also move
    ''' this form onto a different entry. The bounds are always reapplied first. There is no "C"
    ''' case here, so any call widens a closed tile back to the entry's stored width.
    ''' </summary>
    Public Sub Friend_Index_026_Control()
        pvIndex_Entry = dtIndex_Form_026_Entry
        pvIndex_Mode = dtIndex_Form_026_Mode
        Me.Top = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Top)
        Me.Left = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Left)
        Me.Width = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Width)
        Me.Height = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Height)
        ' Handled modes are O, S, R, P, G, E and T. "Q" and any unknown mode do nothing beyond the
        ' bounds reset above.
        Select Case pvIndex_Mode
            Case "O"   'Open---------------------------------------------------------------
                Me.Width = System.Convert.ToInt32(dtIndex(pvIndex_Entry - 1).Width)
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case "S"   'Status変更（SELECT）
                ' Selection colors last only until the next Friend_Image_SetUP call (mode "R" or
                ' an image click), which sets the colors again from the entry's status.
                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Select_Back
                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"   'Reflash------------------------------------------------------------
                Me.Friend_Image_SetUP()
            Case "P"   'System process Exec
                ' Simulates an image-button click, which toggles the check mark through
                ' Friend_Index_Image_Button_Click.
                Me.Friend_Index_Image_Button.PerformClick()
            Case "G"   'ExpLorer GOTO  
                ' Opens the right-click menu without a mouse event.
                Me.Friend_Index_Button_MouseDown_Sub_Proc()
            Case "E"     'COPY-END
                ' Sets the entry's Mode to "O" first, then simulates a left click. The click
                ' launches the entry and, for most entry types, requests the index close.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Me.Friend_Index_Button.PerformClick()
            Case "T"
                ' Closes the form, then releases it.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the text-button font and text, both buttons' colors and the image-button icon from
    ''' the entry. It is called on Load, on mode "R" and after each check toggle.
    ''' </summary>
    Private Sub Friend_Image_SetUP()
        Dim pvButton_Font As Font
        Dim pvImage_Font As Font
        Dim wkStatus As Char
        Dim wkGroup_ID As Char
        Dim wkColor_Mode As Char
        Dim wkIndex_ID As Char
        Dim wkImage_No As Integer
        Dim wkComment_Line As Char
        Dim wkFuka_Line As Char
        Dim wkCheck As Char
        Dim wkImage_ID As Char

        ' Keeps the current fonts so they can be disposed once the new ones are assigned.
        pvButton_Font = Me.Friend_Index_Button.Font
        pvImage_Font = Me.Friend_Index_Image_Button.Font
        ' dtOption_Select_25 selects a bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt.
        ' Any other value is written back as 0 in the shared option and uses 9 pt. For example, 5
        ' becomes 0 and 9 pt.
        Select Case dtOption_Select_25
            Case 0
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Me.Friend_Index_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
        End Select
        ' The image-button caption always uses a fixed 7.25 pt regular style.
        Me.Friend_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25!)
        ' A control that inherits the form's font returns the form's own Font object. The old font
        ' is therefore disposed only when it is neither the form's font nor the font just
        ' assigned.
        If pvButton_Font IsNot Me.Font AndAlso pvButton_Font IsNot Me.Friend_Index_Button.Font Then pvButton_Font.Dispose()
        ' Also skips the old button font, which the line above has already handled or which is the
        ' form's font.
        If pvImage_Font IsNot Me.Font AndAlso pvImage_Font IsNot pvButton_Font AndAlso pvImage_Font IsNot Me.Friend_Index_Image_Button.Font Then pvImage_Font.Dispose()
        ' Text is built only for statuses D, A and H. Other statuses keep whatever text the button
        ' already has.
        wkStatus = dtIndex(pvIndex_Entry - 1).Status
        Select Case wkStatus
            Case "D", "A", "H"
                ' Index_Type selects the layout, with lines joined by vbCrLf. "F" shows Button_01
                ' alone. "S" shows Button_01 and Button_02, plus Button_04 when Fuka_Line is "Y".
                ' Any other type leaves the text unchanged.
                wkGroup_ID = dtIndex(pvIndex_Entry - 1).Index_Type           'G M L 表示設定
                Select Case wkGroup_ID
                    Case "F"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01
                    Case "S"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        wkFuka_Line = dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Select Case wkFuka_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    ' "M" adds Button_03 when Comment_Line is "Y" and Button_04 when Fuka_Line is
                    ' "Y". For example, Comment_Line "Y" with Fuka_Line "N" gives three lines.
                    Case "M"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        wkComment_Line = dtIndex(pvIndex_Entry - 1).Comment_Line
                        Select Case wkComment_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        wkFuka_Line = dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Select Case wkFuka_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                    ' "L" builds its text exactly as "M" does.
                    Case "L"
                        Me.Friend_Index_Button.Text = dtIndex(pvIndex_Entry - 1).Button_01 & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_02
                        wkComment_Line = dtIndex(pvIndex_Entry - 1).Comment_Line
                        Select Case wkComment_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_03
                        End Select
                        wkFuka_Line = dtIndex(pvIndex_Entry - 1).Fuka_Line
                        Select Case wkFuka_Line
                            Case "Y"
                                Me.Friend_Index_Button.Text = Me.Friend_Index_Button.Text & vbCrLf & dtIndex(pvIndex_Entry - 1).Button_04
                        End Select
                End Select
        End Select
        'BACK PATERN
        wkStatus = dtIndex(pvIndex_Entry - 1).Status
        ' Status "A" colors follow the entry's Color_Mode. "H" and any unrecognised status use the
        ' hold colors, and "D" uses the delete colors.
        Select Case wkStatus
            Case "A"
                ' A Color_Mode other than "N" or "S" leaves the button's current colors, including
                ' any selection colors set by mode "S".
                wkColor_Mode = dtIndex(pvIndex_Entry - 1).Color_Mode
                Select Case wkColor_Mode
                    Case "N"
                        ' ID "F" uses folder colors and "L" uses the shortcut-button colors. Every
                        ' other ID uses file colors.
                        wkIndex_ID = dtIndex(pvIndex_Entry - 1).ID
                        Select Case wkIndex_ID
                            Case "F"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_Folder_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L"
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Shcat_Button
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else
                                Me.Friend_Index_Button.BackColor = dtOption_Color_Index_File_Back
                                Me.Friend_Index_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S"
                        ' The entry holds its own ARGB components. Color.FromArgb throws
                        ' ArgumentException when any component is outside 0 to 255.
                        Me.Friend_Index_Button.BackColor = System.Drawing.Color.FromArgb(
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_B_A_No, Integer),
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_B_R_No, Integer),
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_B_G_No, Integer),
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_B_B_No, Integer))
                        Me.Friend_Index_Button.ForeColor = System.Drawing.Color.FromArgb(
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_F_A_No, Integer),
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_F_R_No, Integer),
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_F_G_No, Integer),
                                                                                     CType(dtIndex(pvIndex_Entry - 1).Colro_F_B_No, Integer))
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

        ' Image_Number is 1-based and indexes whichever icon table Image_ID selects.
        wkImage_No = dtIndex(pvIndex_Entry - 1).Image_Number
        wkCheck = dtIndex(pvIndex_Entry - 1).Check
        ' A check mark takes precedence over everything else and shows image 9 of the main form's
        ' image list. The order is check mark, then deleted, then Image_ID.
        If wkCheck = "C" Then
            Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(9)
            GoTo Exit_Friend_Set_Image
        End If
        wkStatus = dtIndex(pvIndex_Entry - 1).Status
        ' A deleted entry that is not checked shows image 7.
        If wkStatus = "D" Then
            Me.Friend_Index_Image_Button.BackgroundImage = Friend_Main_Filer_Form.Friend_Control_ImageList.Images(7)
            GoTo Exit_Friend_Set_Image
        End If
        wkImage_ID = dtIndex(pvIndex_Entry - 1).Image_ID
        ' For example, Image_ID "F" with Image_Number 3 shows dtIcon_Folder(2). An unknown
        ' Image_ID clears the icon.
        Select Case wkImage_ID
            Case "A"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_No - 1).Image
            Case "F"
                Me.Friend_Index_Image_Button.BackgroundImage = dtIcon_Folder(wkImage_No - 1).Image
            Case "I"
                Me.Friend_Index_Image_Button.BackgroundImage = dtImage(wkImage_No - 1).Image
            Case "P"
                Me.Friend_Index_Image_Button.BackgroundImage = dtParg_Icon(wkImage_No - 1).Image
            Case Else
                Me.Friend_Index_Image_Button.BackgroundImage = Nothing
        End Select
' Shared exit point for the two early returns above.
Exit_Friend_Set_Image:
    End Sub
    Private Sub Friend_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Button.Click
        Call Friend_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Chooses the left-click action from the entry's Status and ID. Every path except ID "F" ends
    ''' with a close request to the main form.
    ''' </summary>
    Private Sub Friend_Index_Button_Click_Proc_Menu()  '表示ボタン　左クリック処理
        Dim wkStartupPath As String
        Dim wkStatus As Char
        Dim wkIndex_ID As Char

        wkStatus = dtIndex(pvIndex_Entry - 1).Status
        Select Case wkStatus
            ' A deleted entry only shows a warning near the tile before the close request.
            Case "D"                  'Deleted
                GoTo Index_Btn_Click_Deleted
            Case "A", "H"                   'Active---------------Hold
                wkIndex_ID = dtIndex(pvIndex_Entry - 1).ID
                Select Case wkIndex_ID
                    Case "F"                                                                                '【F】
                        ' ID "F" hands the path to the main filer through the shared
                        ' dtDrop_Index_* values and records it in the history.
                        dtDrop_Index_Status = "N"                                                           '(Status.Normal_Value)
                        dtDrop_Index_Mode = "P"                                                             '(Mode)
                        dtDrop_Index_Path = dtIndex(pvIndex_Entry - 1).Path                                 'BreadCrumb.Path 
                        dtDrop_Index_Entry = 1                                                              'DragDrop.Index.Entry(With Index_Exec)
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                        dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                        Call Friend_Module_History_Data_Update()                                           '履歴Update
                        ' Returns here, so the close request at the end is skipped for folder
                        ' entries.
                        Exit Sub
                    Case "L"                                                                                '【L】ASSOCIATION Exec
                        Try
                            Dim p As System.Diagnostics.Process
                            ' The history entry is recorded only if Process.Start does not throw.
                            p = Process.Start(dtIndex(pvIndex_Entry - 1).Path)
                            dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                            Call Friend_Module_History_Data_Update()                                       '履歴Update
                        Catch ex As Exception
                            ' Failure message is placed at the tile's top edge, 100 pixels to the
                            ' right of it.
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                        End Try
                    Case "D"                                                                                '【D】 
                        ' For ID "D" with Image_ID "P", the program stored in dtParg_Icon at
                        ' Image_Number is launched with the entry path as its argument.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID                                     '------PARG
                            Case "P"
                                dtParg_Icon_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                                Try
                                    Dim p As System.Diagnostics.Process
                                    p = Process.Start(dtParg_Icon(dtParg_Icon_Entry - 1).Path,
                                                      """" & dtIndex(pvIndex_Entry - 1).Path & """")          'Associate and Exec
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()                       '履歴Update
                                Catch ex As Exception
                                    dtShort_Mag_Top = System.Convert.ToInt16(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Dim p As System.Diagnostics.Process
                                    ' Other ID "D" entries open in Explorer, with the path passed
                                    ' unquoted.
                                    wkStartupPath = "EXPLORER.EXE"
                                    p = Process.Start(wkStartupPath, dtIndex(pvIndex_Entry - 1).Path)
                                    dtHistory_Add_Path = dtIndex(pvIndex_Entry - 1).Path
                                    Call Friend_Module_History_Data_Update()                        '履歴Update
                                Catch ex As Exception
                                    dtShort_Mag_Top = System.Convert.ToInt16(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                                End Try
                        End Select
                End Select
        End Select
        ' Non-deleted outcomes, including A or H entries whose ID matches no case, skip the
        ' deleted warning.
        GoTo Exit_Friend_Index_Button_UP
Index_Btn_Click_Deleted:
        dtShort_Mag_Top = System.Convert.ToInt16(Me.Top)
        dtShort_Msg_Left = CShort(Me.Left + 100)
        dtShort_Msg_Width = 300
        dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
        Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
Exit_Friend_Index_Button_UP:
        Call Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space. The new value is mirrored into
    ''' dtFolder_Data_Dmy at the 1-based Folder_Entry, and the tile is redrawn so image 9 appears or
    ''' disappears.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Index_Image_Button.Click
        Dim wk_Folder_Entry As Integer
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        wk_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        dtFolder_Data_Dmy(wk_Folder_Entry - 1).Check = dtIndex(pvIndex_Entry - 1).Check
        Call Friend_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Right-clicking the icon hands control to the main form's
    ''' Friend_Main_Public_Sub_Left_Button_Proc_Sub rather than opening this tile's menu.
    ''' </summary>
    Private Sub Friend_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    Private Sub Friend_Index_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Index_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call Friend_Index_Button_MouseDown_Sub_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Fills the shared dtLeft_Form_* menu values and shows the menu form modally. It then maps
    ''' dtLeft_Form_Select to a dtFile_Call_Reqest string and executes that request.
    ''' </summary>
    Private Sub Friend_Index_Button_MouseDown_Sub_Proc()
        Dim psi As ProcessStartInfo = New ProcessStartInfo()
        Dim wkStartupPath As String

        ' Starting from an empty request means that an ID other than "P" or "F", or an "F" choice
        ' of 0 or 1, executes nothing below.
        dtFile_Call_Reqest = ""
        dtFile_Call_Folder_Entry = dtIndex(pvIndex_Entry - 1).Folder_Entry
        ' The ID and file name come from dtFolder_Data_Dmy at the entry's Folder_Entry, not from
        ' dtIndex.
        dtFile_Call_Index_ID = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).ID
        dtFile_Call_ReName_File_Name = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).File_Name
        Select Case dtFile_Call_Index_ID
            Case "P"
                Call Friend_Module_Registry_Sub_Cooperation_Input()                     '協調ファイラーのエントリーCHECKを行う
                ' A menu entry count of 8 includes item 7 (paste) when a cooperation entry exists.
                ' Otherwise the count is 7.
                If drCooperation_Entry > 0 Then
                    dtLeft_Form_Req_Menu_Entry = 8
                Else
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
                ' "Skip" is the default for "P", so choices 0 and 1 execute nothing.
                dtFile_Call_Reqest = "Skip"
                ' dtLeft_Form_Select is one more than the menu array index. For example, selection
                ' 2 is dtLeft_Form_Menu(1) ("New Filer") and selection 3 is dtLeft_Form_Menu(2)
                ' ("Goto Filer").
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
                ' Uses the same offset as the "P" menu: selections 2 to 5 map to
                ' dtLeft_Form_Menu(1) to dtLeft_Form_Menu(4). There are no New Filer, Goto Filer
                ' or Paste choices here.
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
        Select Case dtFile_Call_Reqest
            Case "New Filer"
                ' Saves the folder path to the option and the registry before starting another
                ' instance of Friend_of_Filer.exe from dcProgram_Home_Dir. Per the argument
                ' comment, "2 REG" marks it as the second process with a registry check.
                dtOption_Folder_02 = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                Call Friend_Module_Registry_Sub_Folder_Save()
                Dim wkPath As String = String.Concat(dcProgram_Home_Dir, "\", "Friend_of_Filer.exe")
                psi.FileName = wkPath
                psi.Arguments = "2 REG"                                 '2プロセス目 レジストリチェックあり
                Try
                    Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
                Catch ex As System.Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Goto Filer"
                Try
                    Dim p As System.Diagnostics.Process
                    wkStartupPath = "EXPLORER.EXE"
                    ' Opens Explorer on the dtIndex path.
                    p = Process.Start(wkStartupPath, dtIndex(pvIndex_Entry - 1).Path)
                Catch ex As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End Try
            Case "Delete", "Copy", "ReName", "Cut", "Paste"   'ファイルＩ／O----------------コピー　リネーム　削除
                Select Case dtFile_Call_Reqest
                    Case "ReName"
                        ' Passes the tile's bounds to the rename form.
                        dtFile_ReName_Index_Top = dtIndex(pvIndex_Entry - 1).Top
                        dtFile_ReName_Index_Left = dtIndex(pvIndex_Entry - 1).Left
                        dtFile_ReName_Index_Width = dtIndex(pvIndex_Entry - 1).Width
                        dtFile_ReName_Index_Height = dtIndex(pvIndex_Entry - 1).Height
                        Call Friend_Menu_ReName_Form.ShowDialog()
                        ' An empty name after the dialog counts as a cancel. The request becomes
                        ' "SKIP" and the file access form is never shown.
                        If dtFile_ReName_File_Name = "" Then
                            dtFile_Call_Reqest = "SKIP"
                            Exit Sub
                        End If
                    Case "Paste"
                        ' The paste target is this entry's folder path.
                        dtFile_Call_Paste_Dir = dtFolder_Data_Dmy(dtFile_Call_Folder_Entry - 1).Path
                End Select
                Call Friend_File_Access_Form.ShowDialog()
                ' A dtFile_IO_Status of "N" shows a completion message that includes the operation
                ' text set with the request.
                If dtFile_IO_Status = "N" Then
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*I インデックス右クリッック" & dtFile_Call_Reqest_Msg & vbCrLf & "リクエストを実行しました。"
                    Call Friend_Short_Msg_Form.Friend_Short_Msg_Control()
                End If
                ' Copy and Cut are not followed by a refresh. Delete, ReName and Paste refresh the
                ' main filer with dtFolder_Call_Path through the same drop procedure used for
                ' left-click folder entries.
                Select Case dtFile_Call_Reqest
                    Case "Copy", "Cut", "SKIP"
                    Case Else
                        dtDrop_Index_Status = "N"           '情報
                        dtDrop_Index_Mode = "P"             '処理内容
                        dtDrop_Index_Path = dtFolder_Call_Path     'PATH
                        dtDrop_Index_Entry = 1              'Entry(Index_Exec)
                        Call Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                End Select
        End Select

    End Sub
End Class
