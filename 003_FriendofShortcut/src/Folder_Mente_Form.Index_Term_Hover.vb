' Runs a control pass over up to 40 numbered index forms, and arms a delayed tool message when the
' pointer rests on this form's header panel or one of its buttons. The index routine walks a run
' of dtIndex records starting at dtMente_Index_Start_Entry. It pairs the Nth record of the run
' with index form N. Unless that record's Mode is "T", it stores dtMenu_Form_Control_Reqest in
' that form's mode variable and then calls the form's control method. Every hover handler shares
' one timer, Friend_Tool_Msg_Timer, and one field, dtTool_Mouse_Select: each hover restarts the
' timer and overwrites the field, so only the last hovered control's string remains when the delay
' runs out. dtMente_Index_Start_Entry and dtMente_Index_Make_Entry must hold their values before
' the index routine is called.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    '****************************************************************************************
    '* Subroutine Name : Friend_Mente_Index_Form_Term
    '* Argument        : 
    '* Remarks         : Indexウィンドウ用の制御ファイル作成
    '******************************************************************************************
    Private Sub Friend_Mente_Index_Form_Term()
        '####    Indexの初期化
        dtMente_Form_Index_Entey = dtMente_Index_Start_Entry
        ' The loop counter picks the form slot and dtMente_Form_Index_Entey picks the record, and
        ' both advance by one per pass, so slot K reads dtIndex(start + K - 2). For example, with
        ' a start of 5, slot 1 reads dtIndex(4) and slot 3 reads dtIndex(6). When
        ' dtMente_Index_Make_Entry is zero or negative the body never runs and no form is touched.
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Make_Entry
            ' Only counts 1 to 40 have a Case. A higher count matches nothing, but the record
            ' pointer still advances below, so records beyond the fortieth of the run are passed
            ' over without any form being called.
            Select Case dtMente_Index_Loop_Entry
                Case 1
                    ' The record is read at dtMente_Form_Index_Entey - 1, so the start value is a
                    ' 1-based position and must be at least 1. Start plus make count minus 2 must
                    ' also stay inside dtIndex. A record whose Mode is "T" leaves form 1
                    ' untouched: neither its mode variable nor its control method is used.
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        ' The control method takes no arguments, so the request value is placed in
                        ' the form's mode variable first, before that method runs.
                        dtIndex_Form_001_Mode = dtMenu_Form_Control_Reqest
                        ' At most one call per pass; because slot and record move in step, form 1
                        ' is only driven by the first record of the run.
                        Friend_Index_001_Form.Friend_Index_001_Control()
                    End If
                ' This Case and every later one repeat the same three steps with their own
                ' numbered mode variable and form. A larger make count alone adds no slot; each
                ' slot needs its own Case.
                Case 2
                    ' Here the test reads the second record of the run, one past the record
                    ' checked for slot 1.
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_002_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_002_Form.Friend_Index_002_Control()
                    End If
                Case 3
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_003_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_003_Form.Friend_Index_003_Control()
                    End If
                Case 4
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_004_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_004_Form.Friend_Index_004_Control()
                    End If
                Case 5
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_005_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_005_Form.Friend_Index_005_Control()
                    End If
                Case 6
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_006_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_006_Form.Friend_Index_006_Control()
                    End If
                Case 7
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_007_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_007_Form.Friend_Index_007_Control()
                    End If
                Case 8
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_008_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_008_Form.Friend_Index_008_Control()
                    End If
                Case 9
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_009_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_009_Form.Friend_Index_009_Control()
                    End If
                Case 10
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_010_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_010_Form.Friend_Index_010_Control()
                    End If
                Case 11
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_011_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_011_Form.Friend_Index_011_Control()
                    End If
                Case 12
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_012_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_012_Form.Friend_Index_012_Control()
                    End If
                Case 13
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_013_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_013_Form.Friend_Index_013_Control()
                    End If
                Case 14
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_014_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_014_Form.Friend_Index_014_Control()
                    End If
                Case 15
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_015_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_015_Form.Friend_Index_015_Control()
                    End If
                Case 16
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_016_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_016_Form.Friend_Index_016_Control()
                    End If
                Case 17
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_017_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_017_Form.Friend_Index_017_Control()
                    End If
                Case 18
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_018_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_018_Form.Friend_Index_018_Control()
                    End If
                Case 19
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_019_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_019_Form.Friend_Index_019_Control()
                    End If
                Case 20
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_020_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_020_Form.Friend_Index_020_Control()
                    End If
                Case 21
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_021_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_021_Form.Friend_Index_021_Control()
                    End If
                Case 22
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_022_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_022_Form.Friend_Index_022_Control()
                    End If
                Case 23
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_023_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_023_Form.Friend_Index_023_Control()
                    End If
                Case 24
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_024_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_024_Form.Friend_Index_024_Control()
                    End If
                Case 25
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_025_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_025_Form.Friend_Index_025_Control()
                    End If
                Case 26
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_026_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_026_Form.Friend_Index_026_Control()
                    End If
                Case 27
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_027_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_027_Form.Friend_Index_027_Control()
                    End If
                Case 28
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_028_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_028_Form.Friend_Index_028_Control()
                    End If
                Case 29
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_029_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_029_Form.Friend_Index_029_Control()
                    End If
                Case 30
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_030_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_030_Form.Friend_Index_030_Control()
                    End If
                Case 31
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_031_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_031_Form.Friend_Index_031_Control()
                    End If
                Case 32
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_032_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_032_Form.Friend_Index_032_Control()
                    End If
                Case 33
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_033_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_033_Form.Friend_Index_033_Control()
                    End If
                Case 34
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_034_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_034_Form.Friend_Index_034_Control()
                    End If
                Case 35
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_035_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_035_Form.Friend_Index_035_Control()
                    End If
                Case 36
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_036_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_036_Form.Friend_Index_036_Control()
                    End If
                Case 37
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_037_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_037_Form.Friend_Index_037_Control()
                    End If
                Case 38
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_038_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_038_Form.Friend_Index_038_Control()
                    End If
                Case 39
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_039_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_039_Form.Friend_Index_039_Control()
                    End If
                ' Slot 40 is the last one handled; with a start of 1 it reads dtIndex(39), the
                ' fortieth element.
                Case 40
                    If dtIndex(dtMente_Form_Index_Entey - 1).Mode <> "T" Then
                        dtIndex_Form_040_Mode = dtMenu_Form_Control_Reqest
                        Friend_Index_040_Form.Friend_Index_040_Control()
                    End If
            End Select
            '####    INDEX番号更新
            dtMente_Form_Index_Entey += 1
        Next
    End Sub

    ''' <summary>
    ''' Nothing is shown here; the handler only schedules a delayed message by restarting the shared
    ''' timer and recording which control asked for it.
    ''' </summary>
    Private Sub Friend_HDR_Panel_MouseHover(sender As Object, e As EventArgs) Handles Friend_HDR_Panel.MouseHover
        ' Disabling first makes the re-enable below restart the countdown from zero. Hovering
        ' again before the delay ends therefore pushes the tick back instead of letting the old
        ' countdown finish.
        Friend_Tool_Msg_Timer.Enabled = False
        ' The recorded string is this handler's own name. Renaming the handler does not update it.
        dtTool_Mouse_Select = "Friend_HDR_Panel_MouseHover"
        ' The interval is reapplied on every hover, so a new dtTool_Msg_Interval_Time takes effect
        ' from the next hover onward.
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        ' From here the timer raises Tick once the interval passes, unless another hover restarts
        ' it first.
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Same restart pattern as the header panel: the last control hovered before the interval
    ''' expires wins, because each hover overwrites dtTool_Mouse_Select.
    ''' </summary>
    Private Sub Mente_Form_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Form_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Form_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Hovering this button after the form button replaces the recorded string, so at most one
    ''' hover message is pending at a time.
    ''' </summary>
    Private Sub Mente_Menu_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Menu_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Menu_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' The page buttons record separate strings, so the value left in dtTool_Mouse_Select tells
    ''' them apart even though their steps are identical.
    ''' </summary>
    Private Sub Mente_Page_UP_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Page_UP_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Page_UP_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub


    ''' <summary>
    ''' Mirrors the page-up handler; only the recorded string differs.
    ''' </summary>
    Private Sub Mente_Page_DOWN_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Page_DOWN_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Page_DOWN_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' The drop, delete and undo handlers all use the single delay dtTool_Msg_Interval_Time; no
    ''' button has its own timing.
    ''' </summary>
    Private Sub Mente_DROP_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_DROP_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_DROP_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' MouseHover is raised once per stay on the control, so the pointer must leave and come back
    ''' before this restarts the timer again.
    ''' </summary>
    Private Sub Mente_Delete_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Delete_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Delete_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' Like every other handler, the recorded string ends in _MouseHover, so all values of
    ''' dtTool_Mouse_Select set here share that suffix.
    ''' </summary>
    Private Sub Mente_UNDO_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_UNDO_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_UNDO_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' The line buttons pair with the page buttons above; each of the four records its own string.
    ''' </summary>
    Private Sub Mente_Line_UP_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Line_UP_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Line_UP_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' There is only one Friend_Tool_Msg_Timer, so this restart also cancels any countdown begun by
    ''' the header panel or another button.
    ''' </summary>
    Private Sub Mente_Line_DOWN_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Line_DOWN_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Line_DOWN_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' The string copies the Japanese control name character for character, as in the handler name
    ''' itself.
    ''' </summary>
    Private Sub Mente_アンカー_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_アンカー_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_アンカー_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' Follows the same restart-and-record steps for this index button.
    ''' </summary>
    Private Sub Mente_Index_削除_未使用_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Index_削除_未使用_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Index_削除_未使用_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
    ''' <summary>
    ''' Last hover handler. Like the others, it returns at once and leaves any display work to
    ''' whatever runs when the timer ticks.
    ''' </summary>
    Private Sub Mente_Index_未使用_追加_Button_MouseHover(sender As Object, e As EventArgs) Handles Mente_Index_未使用_追加_Button.MouseHover
        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Mente_Index_未使用_追加_Button_MouseHover"
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True

    End Sub
End Class
