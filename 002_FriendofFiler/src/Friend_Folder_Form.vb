''' <summary>
''' Shows one registered folder on a button with its last-write time, opens it in Explorer on click,
''' and offers right-click, icon-click and drag-drop actions that refresh the main filer's index.
''' Load takes its position, colours and font size from shared module variables and fits the text to
''' the button width, counted in Shift-JIS bytes. Most actions first set the shared dtDrop_Index_*
''' values (status, entry count, mode "P" or "F", path) and then call
''' Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub, so those values must be set
''' before that call. Hovering over either button starts a timer, and a tooltip appears only if the
''' cursor has not moved when the timer fires.
''' </summary>
Public Class Friend_Folder_Form
    Private Sub Friend_Folder_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Menu_Font As Font
        Menu_Font = Friend_Folder_Button.Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font
        Me.Top = dtFolder_Folder_Top
        Me.Left = dtFolder_Folder_Left
        Me.Height = dtFolder_Folder_Height
        Me.Width = dtFolder_Folder_Width
        Me.Text = "Friend_of_Filer_Folder(" & dtProgram_Process_ID & ")"
        ' dtOption_Select_25 sets the button font size: 0 gives 9pt, 1 gives 9.5pt and 2 gives
        ' 10pt. Any other value is written back as 0 and uses 9pt, so a bad stored option is
        ' corrected here.
        Select Case dtOption_Select_25
            Case 0
                Friend_Folder_Button.Font = New Font(Menu_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                Friend_Folder_Button.Font = New Font(Menu_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                Friend_Folder_Button.Font = New Font(Menu_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                Friend_Folder_Button.Font = New Font(Menu_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The leading space separates the time from the path when the two are joined below.
        dtFolder_Folder_Update = " " & System.IO.File.GetLastWriteTime(dtFolder_Call_Path)
        ' The button width goes in through dtETC_Text_Width, and the helper returns its count in
        ' dtETC_Text_Count. That count is the byte budget for every length check below.
        dtETC_Text_Width = Friend_Folder_Button.Width
        Friend_Module_Etc_Font_Text_Count()
        dtFolder_Text_Count = dtETC_Text_Count
        dtButton_Text_LenB = dtFolder_Text_Count
        dtButton_Update_ORG_Len = Len(dtFolder_Folder_Update)
        dtButton_Update_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtFolder_Folder_Update)
        dtButton_Text_ORG = dtFolder_Call_Path & dtFolder_Folder_Update
        dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
        dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
        ' There are three layouts. Path and time on one line if both fit, path then time on a
        ' second line if only the path fits, or a shortened path then time if even the path is too
        ' long. Lengths are Shift-JIS byte counts, so a full-width character uses two units of the
        ' budget.
        If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
            dtButton_Text_ORG = dtFolder_Call_Path
            dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
            dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
            If dtButton_Text_ORG_LenB > dtButton_Text_LenB Then
                ' The first 20 characters and a marker are kept, and the rest of the budget goes
                ' to the tail of the path.
                dtButton_Text_CAT = Mid(dtButton_Text_ORG, 1, 20) & "･･･"
                Dim Lenb_CAT As Integer = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_CAT)
                Dim Lenb_PATH As Integer = dtButton_Text_LenB - Lenb_CAT
                dtButton_Text_SET_Len = dtButton_Text_ORG_Len - 20
                ' The loop walks from the longest possible tail down to 1 and stops at the first
                ' tail that fits. For example, with a budget of 50, a 23-byte head and an
                ' 80-character ASCII path, Lenb_PATH is 27, the loop starts at 60 and exits at
                ' I=27. If no tail fits, the one-character tail from I=1 is kept.
                For I As Integer = dtButton_Text_SET_Len To 1 Step -1
                    dtButton_Text_Right = Microsoft.VisualBasic.Right(dtButton_Text_ORG, I)
                    Dim Lenb_Right As Integer = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_Right)
                    If Lenb_PATH >= Lenb_Right Then
                        Exit For
                    End If
                Next I
                dtButton_Text_ORG = dtButton_Text_CAT & dtButton_Text_Right
                Friend_Folder_Button.Text = dtButton_Text_ORG & vbNewLine & Microsoft.VisualBasic.Right(dtButton_Space &
                                                                  dtFolder_Folder_Update, dtFolder_Text_Count)
            Else
                ' The path fits on its own, so the time goes on a second line, right-aligned to
                ' dtFolder_Text_Count characters by the leading characters of dtButton_Space.
                Friend_Folder_Button.Text = dtButton_Text_ORG & vbNewLine & Microsoft.VisualBasic.Right(dtButton_Space &
                                                                  dtFolder_Folder_Update, dtFolder_Text_Count)
            End If
        Else
            dtButton_Text_ORG = dtFolder_Call_Path
            dtButton_Text_ORG_Len = Len(dtButton_Text_ORG)
            dtButton_Text_ORG_LenB = System.Text.Encoding.GetEncoding("shift-jis").GetByteCount(dtButton_Text_ORG)
            Dim Lenb_CAT As Integer = dtButton_Text_ORG_LenB
            ' Whatever budget the path leaves is given to the time, so the time ends flush with
            ' the button. For example, a budget of 60 and a 40-byte path take the last 20
            ' characters of dtButton_Space and the time.
            Dim Lenb_PATH As Integer = dtFolder_Text_Count - Lenb_CAT
            Friend_Folder_Button.Text = dtFolder_Call_Path & Microsoft.VisualBasic.Right(dtButton_Space & dtFolder_Folder_Update, Lenb_PATH)

        End If
        Friend_Folder_Button.BackColor = dtOption_Color_Index_Folder_Back
        Friend_Folder_Button.ForeColor = dtOption_Color_Index_Folder_Font
        Friend_Folder_Image_Button.BackgroundImage = dtIcon_Folder(0).Image

    End Sub
    ''' <summary>
    ''' The form is disposed as well as closed, so this instance cannot be shown again.
    ''' </summary>
    Public Sub Friend_Folder_Control_Term()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Friend_Folder_Button_Click(sender As Object, e As EventArgs) Handles Friend_Folder_Button.Click
        ' If Explorer cannot be started, a short warning that the registered folder cannot be
        ' accessed is shown just below this form. The index close request after Try runs in both
        ' cases.
        Try
            System.Diagnostics.Process.Start("EXPLORER.EXE", dtFolder_Call_Path)
        Catch Ex As Exception
            dtShort_Mag_Top = Me.Top + Me.Height
            dtShort_Msg_Left = Me.Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                          "登録されたフォルダにアクセスできません。"
            Friend_Short_Msg_Form.Friend_Short_Msg_Control()

        End Try
        Friend_Main_Filer_Form.Friend_Public_Sub_Index_Close_Reqest()
    End Sub
    ''' <summary>
    ''' Lets other code run the same path as a user click, including the index close request.
    ''' </summary>
    Public Sub Friend_Folder_Button_Clock_Proc()
        Me.Friend_Folder_Button.PerformClick()
    End Sub
    Private Sub Friend_Folder_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Folder_Button.MouseDown
        ' Only the right button opens the menu, and only when a folder path is set.
        If e.Button = MouseButtons.Right Then
            If dtFolder_Call_Path = Nothing Then
                Exit Sub
            End If
            ' The helper's result in drCooperation_Entry decides whether the fourth entry, paste,
            ' is offered. With 3 entries, paste is hidden.
            Call Friend_Module_Registry_Sub_Cooperation_Input()
            If drCooperation_Entry > 0 Then
                dtLeft_Form_Req_Menu_Entry = 4
            Else
                dtLeft_Form_Req_Menu_Entry = 3
            End If
            dtLeft_Form_Title = "フォルダ右クリックメニュー"
            dtLeft_Form_Menu(0) = "・本サブメニューのクローズ　"
            dtLeft_Form_Menu(1) = "・インデッス情報の最新化　"
            dtLeft_Form_Menu(2) = "・上のディレクトリへ移動　"
            dtLeft_Form_Menu(3) = "・フォルダ、ファイルの貼り付け　"
            dtLeft_Form_Req_Top = Me.Top
            dtLeft_Form_Req_Left = Me.Left + 350
            ' The menu is modal, so dtLeft_Form_Select already holds the choice when ShowDialog
            ' returns. Values 1 to 4 match menu entries 0 to 3.
            Friend_Left_Menu_Form.ShowDialog()
            Select Case dtLeft_Form_Select
                Case 0  '何もしない このコントロールの役割ひょうじだから
                Case 1
                Case 2 '本パスの最新化
                    ' Rebuilds the index for this folder itself, as one folder-mode entry.
                    dtDrop_Index_Status = "N"
                    dtDrop_Index_Entry = 1
                    dtDrop_Index_Mode = "P"
                    dtDrop_Index_Path = dtFolder_Call_Path
                    Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                Case 3
                    dtDrop_Index_Status = "N"
                    dtDrop_Index_Entry = 1
                    dtDrop_Index_Mode = "P"
                    dtFolder_Call_Dir = System.IO.Path.GetDirectoryName(dtFolder_Call_Path)
                    ' GetDirectoryName returns Nothing for a root such as "C:\", and VB treats
                    ' Nothing = "" as True. In that case GetPathRoot gives "C:\" again, so moving
                    ' up from a root stays at the root.
                    If dtFolder_Call_Dir = "" Then
                        dtFolder_Call_Dir = System.IO.Path.GetPathRoot(dtFolder_Call_Path)
                    End If
                    dtDrop_Index_Path = dtFolder_Call_Dir
                    Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
                Case 4
                    ' The paste runs modally in Friend_File_Access_Form with this folder as the
                    ' target, and the index for this folder is rebuilt only after that form
                    ' closes.
                    dtFile_Call_Reqest = "Paste"
                    dtFile_Call_Paste_Dir = dtFolder_Call_Path
                    Friend_File_Access_Form.ShowDialog()
                    dtDrop_Index_Status = "N"
                    dtDrop_Index_Entry = 1
                    dtDrop_Index_Mode = "P"
                    dtDrop_Index_Path = dtFolder_Call_Path
                    Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
            End Select
        End If
    End Sub

    Private Sub Friend_Folder_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Folder_Image_Button.MouseDown
        ' A right click on the icon hands control to the main form's index menu handler.
        If e.Button = MouseButtons.Right Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_Left_Button_Proc_Sub()
        End If
    End Sub

    ''' <summary>
    ''' A left click on the icon moves the index to the parent folder, with the same root handling
    ''' as menu case 3.
    ''' </summary>
    Private Sub Friend_Folder_Image_Button_Click(sender As Object, e As EventArgs) Handles Friend_Folder_Image_Button.Click
        dtDrop_Index_Status = "N"
        dtDrop_Index_Entry = 1
        dtDrop_Index_Mode = "P"
        dtFolder_Call_Dir = System.IO.Path.GetDirectoryName(dtFolder_Call_Path)
        If dtFolder_Call_Dir = "" Then
            dtFolder_Call_Dir = System.IO.Path.GetPathRoot(dtFolder_Call_Path)
        End If
        dtDrop_Index_Path = dtFolder_Call_Dir
        Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()

    End Sub

    Private Sub Friend_Folder_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_Folder_Button.DragEnter
        ' Only file drops get the Copy effect. Other data keeps the default effect, so the drop is
        ' refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped item that exists as a file (mode "F") or folder (mode "P") is used.
    ''' Any item after that sets status "O", while earlier items that exist as neither are skipped
    ''' without counting. If nothing was accepted, the entry count stays 0 and the main form is not
    ''' called.
    ''' </summary>
    Private Sub Friend_Folder_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_Folder_Button.DragDrop
        dtDrop_Index_Status = "N"
        dtDrop_Index_Entry = 0
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim Drop_Files As String() = e.Data.GetData(DataFormats.FileDrop)
            Dim f As String
            For Each f In Drop_Files
                If dtDrop_Index_Entry < 1 Then
                    If System.IO.File.Exists(f) Then
                        dtDrop_Index_Mode = "F"
                        dtDrop_Index_Path = f
                        dtDrop_Index_Entry += 1
                    ElseIf System.IO.Directory.Exists(f) Then
                        dtDrop_Index_Mode = "P"
                        dtDrop_Index_Path = f
                        dtDrop_Index_Entry += 1
                    End If
                Else
                    dtDrop_Index_Status = "O"
                End If
            Next f
        End If
        If dtDrop_Index_Entry > 0 Then
            Friend_Main_Filer_Form.Friend_Main_Public_Sub_DragDrop_Proc_Sub()
        End If

    End Sub

    Private Sub Friend_Folder_Image_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Folder_Image_Button.MouseHover
        ' Stopping the timer first restarts the countdown on each hover, and the stored cursor
        ' point is what the tick compares against.
        Friend_Folder_Tool_Timer.Enabled = False
        Friend_Folder_Tool_Timer.Stop()
        dtTool_Mouse_Select = "Friend_Folder_Image_Button"
        dtTool_Mouse_Point = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        Friend_Folder_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Folder_Tool_Timer.Enabled = True

    End Sub

    Private Sub Friend_Folder_Button_MouseHover(sender As Object, e As EventArgs) Handles Friend_Folder_Button.MouseHover
        Friend_Folder_Tool_Timer.Enabled = False
        Friend_Folder_Tool_Timer.Stop()
        dtTool_Mouse_Select = "Friend_Folder_Button"
        dtTool_Mouse_Point = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        Friend_Folder_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Folder_Tool_Timer.Enabled = True
    End Sub

    Private Sub Friend_Folder_Tool_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Folder_Tool_Timer.Tick
        ' The timer is one-shot, and the tooltip appears only if the cursor sits on exactly the
        ' point recorded at hover time. The tooltip is placed just below the form, with its left
        ' edge set for whichever control was hovered.
        Friend_Folder_Tool_Timer.Enabled = False
        Friend_Folder_Tool_Timer.Stop()
        If dtTool_Mouse_Point = New Point(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y) Then
            dtTool_Mag_Top = Me.Top + Me.Height
            Select Case dtTool_Mouse_Select
                Case "Friend_Folder_Image_Button"
                    dtTool_Msg_Left = Me.Left + 32
                    dtTool_Msg_Width = 350
                    dtTool_Mag = "*[左クリック] 上位フォルダに移動します。" & vbNewLine &
                                 "*[右クリック] インデックスメニューを表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Folder_Button"
                    dtTool_Msg_Left = Me.Left + Friend_Folder_Button.Left + 32
                    dtTool_Msg_Width = 400
                    dtTool_Mag = "*[左クリック] フォルダにWindowsファイラーでアクセスします。" & vbNewLine &
                                 "*[右クリック] フォルダメニューを表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case Else
            End Select
        End If
    End Sub
End Class
