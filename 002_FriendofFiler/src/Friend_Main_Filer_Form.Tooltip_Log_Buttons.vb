' Shows delayed tooltips for the filer's index and page buttons, and writes log files on demand.
' Each hover handler stores the hovered button's name and the cursor's screen position in shared
' fields, then restarts Friend_Main_Tool_Timer. When the timer ticks, a tooltip appears only if
' the cursor has not moved. Its position, width and text are chosen by the stored name and placed
' in shared dt fields before Friend_Tool_Message_Form.Friend_Tool_Messages_Control is called. The
' two Mem buttons stamp the current date, time and an OPEN or TERM mode into shared fields. They
' then call log routines chosen by dtOption_Select_56, each after dcProgram_Temp_File is set to
' that routine's file name.
Partial Public Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    Private Sub Friend_Filer_Index_Close_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Filer_Index_Close_Button.MouseHover
        ' Turning the timer off before changing Interval and turning it back on restarts the
        ' countdown, so a tick pending from an earlier hover is dropped and the delay counts from
        ' this hover.
        Friend_Main_Tool_Timer.Enabled = False
        ' This string must match a Case in Friend_Main_Tool_Timer_Tick exactly; a name with no
        ' matching Case makes the tick show nothing.
        dtTool_Mouse_Select = "Friend_Filer_Index_Close_Button"
        ' Screen coordinates are kept so the tick can tell whether the cursor stayed still for the
        ' whole delay.
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    ''' <summary>
    ''' Same pattern as the Close button handler; only the stored name differs, and it selects the
    ''' Open case in the tick.
    ''' </summary>
    Private Sub Friend_Filer_Index_Open_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Filer_Index_Open_Button.MouseHover
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Index_Open_Button"
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Sort_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Filer_Sort_Button.MouseHover
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Sort_Button"
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Menu_UP_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Filer_Menu_UP_Button.MouseHover
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Menu_UP_Button"
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Filer_Menu_DOWN_Button_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Friend_Filer_Menu_DOWN_Button.MouseHover
        Friend_Main_Tool_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Filer_Menu_DOWN_Button"
        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Main_Tool_Timer.Interval = dtTool_Mag_Interval_Time
        Friend_Main_Tool_Timer.Enabled = True
    End Sub
    Private Sub Friend_Main_Tool_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Main_Tool_Timer.Tick
        ' Disabled first so each hover gives at most one tick; the next hover arms the timer
        ' again.
        Friend_Main_Tool_Timer.Enabled = False
        ' This compares exact points, so moving even one pixel during the delay, e.g. from
        ' (500,300) to (501,300), suppresses the tooltip until the next hover.
        If dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y) Then
            ' Every case uses the same left edge, the form's left plus the menu panel's left; only
            ' the top, width and text vary.
            dtTool_Msg_Left = Me.Left + Friend_Filer_Menu_Panel.Left
            Select Case dtTool_Mouse_Select
                Case "Friend_Filer_Image_Button"
                    ' For these buttons the tooltip top is the form's top offset by the height of
                    ' the hovered button.
                    dtTool_Mag_Top = Me.Top + Friend_Filer_Image_Button.Height
                    dtTool_Msg_Width = 350
                    dtTool_Mag = "*アイコン" & vbCrLf & " クリック状態で移動するとメニューが移動します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Data_Button"
                    dtTool_Mag_Top = Me.Top + Friend_Filer_Data_Button.Height
                    dtTool_Msg_Width = 300
                    dtTool_Mag = "*[Alt+W]" & vbCrLf & " クリックで最前画表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Menu_Button"
                    dtTool_Mag_Top = Me.Top + Friend_Filer_Menu_Button.Height
                    dtTool_Msg_Width = 300
                    dtTool_Mag = "*[Alt+V]" & vbCrLf & " ドライブ情報を取得表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Menu_Help_Button"
                    dtTool_Mag_Top = Me.Top + Friend_Filer_Menu_Help_Button.Height
                    dtTool_Msg_Width = 300
                    dtTool_Mag = "*[Alt+H]" & vbCrLf & "  ヘルプメニューを表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()

                Case "Friend_Filer_Menu_Term_Button"
                    dtTool_Mag_Top = Me.Top + Friend_Filer_Menu_Term_Button.Height
                    dtTool_Msg_Width = 300
                    dtTool_Mag = "*[Alt+T]" & vbCrLf & " ファイラーを終了します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Title_Button"
                    ' This case sets no dtTool_Mag_Top, so the top value left by the previous
                    ' tooltip is reused.
                    dtTool_Msg_Width = 400
                    dtTool_Mag = "*[Alt+F] 右端に縮小表示します。" & vbCrLf & "*[再クリック] 再クリックで起動時の位置に表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Index_Close_Button"
                    ' The Index, Sort and page buttons put the tooltip at the form's bottom edge,
                    ' the form's top plus its height, rather than at a button-height offset.
                    dtTool_Mag_Top = Me.Top + Me.Height
                    dtTool_Msg_Width = 300
                    dtTool_Mag = "*[Alt+K]" & vbCrLf & " インデックス情報を格納します。"
                    ' Each case sets the fields before this call, which takes no arguments, so the
                    ' values reach it only through the shared dt fields.
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Index_Open_Button"
                    dtTool_Mag_Top = Me.Top + Me.Height
                    dtTool_Msg_Width = 300
                    dtTool_Mag = "*[Alt+K]" & vbCrLf & " インデックス情報を展開します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Sort_Button"
                    dtTool_Mag_Top = Me.Top + Me.Height
                    dtTool_Msg_Width = 400
                    dtTool_Mag = "*[Alt+S]" & vbCrLf & " インデックスのソートメニューを表示します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Menu_UP_Button"
                    dtTool_Mag_Top = Me.Top + Me.Height
                    dtTool_Msg_Width = 350
                    dtTool_Mag = "*[Alt+U]" & vbCrLf & " インデックスの上ページに移動します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
                Case "Friend_Filer_Menu_DOWN_Button"
                    dtTool_Mag_Top = Me.Top + Me.Height
                    dtTool_Msg_Width = 350
                    dtTool_Mag = "*[Alt+D]" & vbCrLf & " インデックスの下ページに移動します。"
                    Friend_Tool_Message_Form.Friend_Tool_Messages_Control()
            End Select
        End If
    End Sub

    Private Sub Friend_Filer_Mem_Open_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Mem_Open_Button.Click
        ' Both log buttons stay disabled while the output routines below run and are enabled again
        ' once the Select finishes.
        Friend_Filer_Mem_Open_Button.Enabled = False
        Friend_Filer_Mem_Term_Button.Enabled = False
        ' Date, time and mode go into shared fields before any output routine runs. The date also
        ' names the files, so every run on one day uses the same file name, e.g. Page_ followed by
        ' the yyyyMMdd date and .txt.
        dcProgram_Now_Date = Format(Now, "yyyyMMdd")            ' Now Date
        dcProgram_Now_Time = Format(Now, "HHmmss")              ' Now Time
        ' The mode text is the only value that differs from the Term handler, and it marks these
        ' records as coming from the Open button.
        dcProgram_Now_Mode = " (OPEN) "
        ' A value of 1 writes the Page, Folder and Index logs in that order; 2 writes only the
        ' Memory log; 0 or any other value writes nothing.
        Select Case dtOption_Select_56
            Case 1
                ' dcProgram_Temp_File is shared, so it has to be set immediately before each
                ' output call whose file it names.
                dcProgram_Temp_File = "Page_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Page_Output()
                dcProgram_Temp_File = "Folder_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Folder_Output()
                dcProgram_Temp_File = "Index_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Index_Output()
            Case 2
                dcProgram_Temp_File = "Memory_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Memory_Output()
            Case 0
        End Select
        Friend_Filer_Mem_Open_Button.Enabled = True
        Friend_Filer_Mem_Term_Button.Enabled = True
    End Sub

    Private Sub Friend_Filer_Mem_Term_Button_Click(sender As Object, e As EventArgs) Handles Friend_Filer_Mem_Term_Button.Click
        Friend_Filer_Mem_Open_Button.Enabled = False
        Friend_Filer_Mem_Term_Button.Enabled = False
        dcProgram_Now_Date = Format(Now, "yyyyMMdd")            ' Now Date
        dcProgram_Now_Time = Format(Now, "HHmmss")              ' Now Time
        ' TERM marks these records; otherwise this handler takes the same steps as the Open
        ' handler.
        dcProgram_Now_Mode = " (TERM) "
        Select Case dtOption_Select_56
            Case 1
                dcProgram_Temp_File = "Page_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Page_Output()
                dcProgram_Temp_File = "Folder_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Folder_Output()
                dcProgram_Temp_File = "Index_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Index_Output()
            Case 2
                dcProgram_Temp_File = "Memory_" & dcProgram_Now_Date & ".txt"
                Friend_Filer_Log_Memory_Output()
            Case 0
        End Select
        Friend_Filer_Mem_Open_Button.Enabled = True
        Friend_Filer_Mem_Term_Button.Enabled = True
    End Sub
End Class
