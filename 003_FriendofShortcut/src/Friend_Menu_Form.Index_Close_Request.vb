' Closes the menu index on a delay. The public request arms a 200 ms timer. Each tick either ends
' the menu form at once when option 11 is 1, or re-arms the timer every dtOption_Select_43 seconds
' while a left-move, key-search or page mode is on, the timer mode is STOP, or non-title entries
' remain. Only the re-arm paths keep the timer running.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    Public Sub Friend_Public_Sub_Index_Close_Reqest()
        Me.Friend_Index_Close_Timer.Interval = 200
        Me.Friend_Index_Close_Timer.Enabled = True
    End Sub
    Private Sub Friend_Index_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Index_Close_Timer.Tick
        Friend_Index_Close_Timer.Enabled = False
        Select Case dtOption_Select_11
            Case 1 '終了処理
                dtMenu_Form_Control_Reqest = "T"c
                Call Friend_Menu_Index_Form_Term() '【 Menu 】Form 終了
                dfMenu_Form_Term_Timer_Mode = ""
            Case Else
                If dfMenu_Form_Left_Mode = "YES" Then '左移動モードなら
                    ' Each busy check waits dtOption_Select_43 seconds, so a value of 5 gives 5000
                    ' ms. Each check only re-arms and exits, so their order does not change the
                    ' result.
                    Me.Friend_Index_Close_Timer.Interval = dtOption_Select_43 * 1000
                    Me.Friend_Index_Close_Timer.Enabled = True
                    Exit Sub
                End If
                If dfMenu_Form_KeyS_Mode = "YES" Then 'キーサーチモードなら
                    Me.Friend_Index_Close_Timer.Interval = dtOption_Select_43 * 1000
                    Me.Friend_Index_Close_Timer.Enabled = True
                    Exit Sub
                End If
                If dfMenu_Form_Page_Mode = "YES" Then 'ページ移動モードなら
                    Me.Friend_Index_Close_Timer.Interval = dtOption_Select_43 * 1000
                    Me.Friend_Index_Close_Timer.Enabled = True
                    Exit Sub
                End If
                If dfMenu_Form_Term_Timer_Mode = "STOP" Then 'タイマー処理停止なら
                    Me.Friend_Index_Close_Timer.Interval = dtOption_Select_43 * 1000
                    Me.Friend_Index_Close_Timer.Enabled = True
                    Exit Sub
                End If
                Call Friend_Index_Close_Sub() '一覧を閉じる
                If dfMenu_Form_Index_Close_Check_Count > 0 Then
                    Me.Friend_Index_Close_Timer.Interval = dtOption_Select_43 * 1000
                    Me.Friend_Index_Close_Timer.Enabled = True
                    Exit Sub
                End If
                '　一覧　作成処理
                dtMenu_Index_Check_Entry = dtMenu_Index_Start_Entry
                dfMenu_Form_Index_Close_Check_Count = 0
                ' The loop reads dtMenu_Index_Make_Entry entries from the 1-based
                ' dtMenu_Index_Start_Entry, so start 3 and make 2 read dtIndex(2) and dtIndex(3).
                ' Only Mode "T" entries go uncounted. A make count of 0 leaves the count at 0.
                For dtMenu_Index_Loop_Entry = 1 To dtMenu_Index_Make_Entry
                    If dtIndex(dtMenu_Index_Check_Entry - 1).Mode = "T" Then
                        'その他のタイトル
                    ElseIf dtIndex(dtMenu_Index_Check_Entry - 1).Mode = "C" Then
                        dfMenu_Form_Index_Close_Check_Count = dfMenu_Form_Index_Close_Check_Count + 1
                    Else
                        dfMenu_Form_Index_Close_Check_Count = dfMenu_Form_Index_Close_Check_Count + 1
                    End If
                    dtMenu_Index_Check_Entry = dtMenu_Index_Check_Entry + 1
                Next dtMenu_Index_Loop_Entry
                If dfMenu_Form_Index_Close_Check_Count > 0 Then
                    Me.Friend_Index_Close_Timer.Interval = dtOption_Select_43 * 1000
                    Me.Friend_Index_Close_Timer.Enabled = True
                    Exit Sub
                End If
                ' The timer stays disabled here, which ends the close cycle.
                dfMenu_Form_Term_Timer_Mode = ""
        End Select
    End Sub
End Class
