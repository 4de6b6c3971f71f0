' Adds dropped entries to the shared dtIndex table and moves checked rows up or down by one place.
' The handlers pass nothing directly; they work on module-level state such as dtIndex,
' dtIndex_Drop, dtIndex_Save, dtGroup and the dtMente_* counters. Each handler that changes
' dtIndex first sets dtMente_Form_Control_Reqest to "T" and calls Friend_Mente_Index_Form_Term. It
' then rebuilds with Friend_Mente_Menu_Index_Set_UP and reopens with "O" and
' Friend_Mente_Index_Form_Open. Messages go through Friend_Mente_Short_Msg after dtShort_Msg_Top,
' Left, Width and text are set.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    Private Sub Mente_DROP_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_DROP_Button.Click

        ' Stops once the registered count has reached dtIndex_Mast_Max_Entry, so the drop dialog
        ' is not opened when no slot is left.
        If dtMente_Index_Last_Entry >= dtIndex_Mast_Max_Entry Then
            '「*W インデックスへの登録 ドロップ可能な空インデックスがありません。」
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_DROP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 450 : dtShort_Msg = "*W インデックスへの登録" & vbCrLf & "ドロップ可能な空インデックスがありません。"
            Call Friend_Mente_Short_Msg() : Exit Sub

        End If

        dtIndex_DROP_Entry = dtIndex_Mast_Max_Entry - dtMenu_Index_Last_Entry
        dtDrop_Form_Call_Top = Top + Friend_Menu_Panel.Top + Mente_DROP_Button.Top : dtDrop_Form_Call_Left = Mente_DROP_Button.Left + Mente_DROP_Button.Width
        ' The dialog reads its position and the remaining capacity from these fields; with a
        ' maximum of 100 and 97 registered, it is told 3 slots remain.
        dtDrop_Form_Call_Entry = dtIndex_Mast_Max_Entry - dtMente_Index_Last_Entry '残り登録可能件数
        ' ShowDialog blocks until the dialog closes; the code below then reads
        ' dtDrop_Form_Meke_Entry, dtDrop_Form_Status and dtIndex_Drop.
        Friend_Mente_Drop_Form.ShowDialog() : Friend_Mente_Drop_Form.Dispose()

        ' A count of zero or less exits before the index form is terminated, so dtIndex is left
        ' untouched.
        If dtDrop_Form_Meke_Entry <= 0 Then
            '「*W インデックスへの登録 ドロップ情報にインデックス登録する情報がありません。」
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_DROP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 500 : dtShort_Msg = "*W インデックスへの登録" & vbCrLf & "ドロップ情報にインデックス登録する情報がありません。"
            Call Friend_Mente_Short_Msg() : Exit Sub

        End If

        ' Status "O" only shows a notice and processing carries on; the notice says that only
        ' items from the top are registered.
        If dtDrop_Form_Status = "O" Then
            '「*I 登録可能なインデックス数以上にドロップされました。 先頭から登録可能な情報のみ登録します。」
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_DROP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 600 : dtShort_Msg = "*I 登録可能なインデックス数以上にドロップされました。" & vbCrLf & "先頭から登録可能な情報のみ登録します。"
            Call Friend_Mente_Short_Msg()

        End If

        ' The index form is terminated before dtIndex is rewritten and is reopened only after
        ' Set_UP has run.
        dtMente_Form_Control_Reqest = "T" : Call Friend_Mente_Index_Form_Term()

        'ドロップ情報をインデックス情報に追加する
        If dtMente_Index_Last_Entry < 1 Then

            'インデックスが１件も登録されてない場合

            dtMente_Index_Last_Entry = 0

            ' With no existing rows, the drops fill rows 1 to n in order and Entry is set to the
            ' 1-based row position.
            For dtMente_Index_Loop_Entry = 1 To dtDrop_Form_Meke_Entry
                dtMente_Index_Last_Entry += 1 : dtIndex(dtMente_Index_Last_Entry - 1) = dtIndex_Drop(dtMente_Index_Loop_Entry - 1) : dtIndex(dtMente_Index_Last_Entry - 1).Entry = dtMente_Index_Last_Entry
            Next

            'インデックス件数を保存
            dtIndex_Last_Entry = dtMente_Index_Last_Entry

        ElseIf dtOption_Select_10 = 0 Then

            '既存インデックスが存在し,無条件末尾追加の場合

            For dtMente_Index_Loop_Entry = 1 To dtDrop_Form_Meke_Entry
                ' Appends after the current last row: 5 existing rows plus 3 drops become rows 6,
                ' 7 and 8, with Entry 6 to 8.
                dtMente_Index_Last_Entry += 1 : dtIndex(dtMente_Index_Last_Entry - 1) = dtIndex_Drop(dtMente_Index_Loop_Entry - 1) : dtIndex(dtMente_Index_Last_Entry - 1).Entry = dtMente_Index_Last_Entry
            Next

            'インデックス件数を保存
            dtIndex_Last_Entry = dtMente_Index_Last_Entry

        ElseIf dtOption_Select_10 = 1 Then

            'グループ指定が存在し,指定グループ末尾に追加する

            'まず,退避のインデックスを構築
            dtIndex_Save_Last_Entry = 0

            ' Rebuilds the whole list into dtIndex_Save group by group in dtGroup order, so the
            ' drops land right after the selected group dtMente_Group_Proc_Entry.
            For dtMente_Group_Loop_Entry = 1 To dtMente_Group_Last_Entry

                ' Groups numbered below the target are copied as they stand, and their
                ' Index_Start_Entry and Index_Ended_Entry are not rewritten.
                If dtGroup(dtMente_Group_Loop_Entry - 1).Group < dtMente_Group_Proc_Entry Then

                    '今回指定のグループより番号が若い

                    For dtMente_Index_Loop_Entry = dtGroup(dtMente_Group_Loop_Entry - 1).Index_Start_Entry To dtGroup(dtMente_Group_Loop_Entry - 1).Index_Ended_Entry
                        dtIndex_Save_Last_Entry += 1 : dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMente_Index_Loop_Entry - 1) : dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
                    Next

                    dtIndex_Last_Entry = dtIndex_Save_Last_Entry

                ElseIf dtGroup(dtMente_Group_Loop_Entry - 1).Group = dtMente_Group_Proc_Entry Then

                    '今回指定のグループの末尾に,ドロップ情報の先頭を追加する

                    For dtMente_Index_Loop_Entry = dtGroup(dtMente_Group_Loop_Entry - 1).Index_Start_Entry To dtGroup(dtMente_Group_Loop_Entry - 1).Index_Ended_Entry
                        ' Each existing row of the target group has its Anchor cleared to "N".
                        ' After the loop, dtDrop_Form_Anchor holds the old Anchor of the group's
                        ' former last row.
                        dtIndex_Save_Last_Entry += 1 : dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMente_Index_Loop_Entry - 1) : dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
                        'アンカーメニューを一時退避
                        dtDrop_Form_Anchor = dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor : dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"
                    Next

                    '末尾にドロップ情報の先頭を追加する

                    For dtMente_Index_Loop_Entry = 1 To dtDrop_Form_Meke_Entry
                        ' Each drop is tagged with the target group number, and the group's
                        ' Index_Use_Entry is incremented to give the drop its in-group sequence in
                        ' Group_Entry.
                        dtIndex_Save_Last_Entry += 1 : dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex_Drop(dtMente_Index_Loop_Entry - 1) : dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
                        'インデックスグループマスターのグループ番号と,グループ内連番を設定する
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Group = dtGroup(dtMente_Group_Loop_Entry - 1).Group : dtGroup(dtMente_Group_Loop_Entry - 1).Index_Use_Entry = dtGroup(dtMente_Group_Loop_Entry - 1).Index_Use_Entry + 1
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Group_Entry = dtGroup(dtMente_Group_Loop_Entry - 1).Index_Use_Entry : dtGroup(dtMente_Group_Loop_Entry - 1).Index_Ended_Entry = dtIndex_Save_Last_Entry
                        'アンカーメニューは"N"がいいかも？
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"
                    Next

                    ' Moves the saved anchor onto the new last row of the group. For example, if
                    ' the group held rows 4 to 6 and 2 items were dropped, row 8 gets row 6's old
                    ' Anchor and Index_Ended_Entry becomes 8.
                    dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = dtDrop_Form_Anchor : dtGroup(dtMente_Group_Loop_Entry - 1).Index_Ended_Entry = dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry
                    'ドロップメニューの後にグループ指定の末尾があれば代入する

                Else

                    '今回指定のグループの末尾後

                    dtMente_Index_Work_Entry = dtIndex_Save_Last_Entry + 1

                    ' Later groups shift down by the drop count. Continuing the example, a group
                    ' at rows 7 to 9 is copied to rows 9 to 11, and its start and end are updated
                    ' to match.
                    For dtMente_Index_Loop_Entry = dtGroup(dtMente_Group_Loop_Entry - 1).Index_Start_Entry To dtGroup(dtMente_Group_Loop_Entry - 1).Index_Ended_Entry
                        dtIndex_Save_Last_Entry += 1 : dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMente_Index_Loop_Entry - 1) : dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
                    Next

                    'インデックスグループマスターの領域指定を更新
                    dtGroup(dtMente_Group_Loop_Entry - 1).Index_Start_Entry = dtMente_Index_Work_Entry : dtGroup(dtMente_Group_Loop_Entry - 1).Index_Ended_Entry = dtIndex_Save_Last_Entry

                End If

            Next

            'dtIndex を dtIndex_Save で更新

            For dtMente_Index_Loop_Entry = 1 To dtIndex_Save_Last_Entry
                ' Copies the rebuilt list back and renumbers Entry so that it again equals the
                ' 1-based row position.
                dtIndex(dtMente_Index_Loop_Entry - 1) = dtIndex_Save(dtMente_Index_Loop_Entry - 1) : dtIndex(dtMente_Index_Loop_Entry - 1).Entry = dtMente_Index_Loop_Entry
            Next

            ' Both counters are set to the rebuilt length. The value assigned inside the loop
            ' above is overwritten here.
            dtMente_Index_Last_Entry = dtIndex_Save_Last_Entry : dtIndex_Last_Entry = dtIndex_Save_Last_Entry

        End If

        ' The updated index is stored before the menu and the maintenance form are rebuilt from
        ' it. A dtOption_Select_10 value other than 0 or 1 adds nothing but still reaches this
        ' point.
        Call Friend_Module_Proc_Index_Save()

        Call Friend_Mente_Menu_Index_Set_UP() : Call Friend_Menu_Button_ReSet()
        dtMente_Form_Control_Reqest = "O" : Call Friend_Mente_Index_Form_Open()
        Call Mente_Panel_Button_Change()
        dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_DROP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
        dtShort_Msg_Width = 400 : dtShort_Msg = "*I インデックスへの登録" & vbCrLf & "ドロップ情報のインデックス登録が完了しました。"
        ' TopMost is set after the message so that the maintenance form stays in front.
        Call Friend_Mente_Short_Msg() : Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Moves each checked row up by one place by swapping it with the row above it.
    ''' </summary>
    Private Sub Mente_Line_UP_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_Line_UP_Button.Click

        If dtMente_Page_Last_Entry <= 0 Then
            '「*W インデックスの移動 有効なインデックスが登録されてません。」
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300 : dtShort_Msg = "*W インデックスの移動" & vbCrLf & "有効なインデックスが登録されてません。"
            Call Friend_Mente_Short_Msg() : Exit Sub

        End If

        ' "N" is the default even when several rows are checked; only a count of zero switches to
        ' "E".
        dtMente_Index_Select_Entry = 0 : dtMente_Index_Select_Check = "N"

        '列選択されている件数を算出与前提は最大１件

        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then dtMente_Index_Select_Entry += 1
        Next

        If dtMente_Index_Select_Entry <= 0 Then dtMente_Index_Select_Check = "E"

        dtMente_Select_Proc_Entry = 0

        Select Case dtMente_Index_Select_Check

            '件数が０の場合

            Case "E"
                '「*W インデックスの移動 移動するインデックスが選択されてません。」
                dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Line_UP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
                dtShort_Msg_Width = 300 : dtShort_Msg = "*W インデックスの移動" & vbCrLf & "移動するインデックスが選択されてません。"
                Call Friend_Mente_Short_Msg()

                '一件が選択された場合,末尾指定でないか確認

            Case "N"

                dtMente_Form_Control_Reqest = "T" : Call Friend_Mente_Index_Form_Term()

                ' Scans top-down, so a run of checked rows moves up as a block. With rows 2 and 3
                ' checked, row 2 swaps with row 1, which leaves row 2 unchecked, so row 3 then
                ' swaps too. With rows 1 and 2 checked, neither moves.
                For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
                    'インデックスの選択があり,末尾でなく,一つ上が選択されていない

                    If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" AndAlso dtIndex(dtMente_Index_Loop_Entry - 1).Entry <> 1 AndAlso dtIndex(dtMente_Index_Loop_Entry - 2).Check <> "C" Then
                        ' The AndAlso order means row 0 is read only when Entry is not 1. This
                        ' relies on Entry matching the row position.
                        dtIndex_00 = dtIndex(dtMente_Index_Loop_Entry - 1) : dtIndex_00_Anchor = dtIndex(dtMente_Index_Loop_Entry - 1).Anchor
                        dtIndex_01 = dtIndex(dtMente_Index_Loop_Entry - 2) : dtIndex_01_Anchor = dtIndex(dtMente_Index_Loop_Entry - 2).Anchor

                        dtMente_Select_Back_Entry = dtIndex_00.Entry
                        dtIndex_00.Entry = dtIndex_01.Entry
                        dtIndex_01.Entry = dtMente_Select_Back_Entry

                        dtIndex(dtMente_Index_Loop_Entry - 2) = dtIndex_00
                        dtIndex(dtMente_Index_Loop_Entry - 1) = dtIndex_01
                        dtMente_Select_Proc_Entry += 1

                        ' The anchors are written back to their original positions, so an Anchor
                        ' stays with its place in the list rather than with the moved record.
                        dtIndex(dtMente_Index_Loop_Entry - 1).Anchor = dtIndex_01_Anchor
                        dtIndex(dtMente_Index_Loop_Entry - 2).Anchor = dtIndex_00_Anchor
                    End If
                Next

                Call Friend_Mente_Menu_Index_Set_UP()
                dtMente_Form_Control_Reqest = "O" : Call Friend_Mente_Index_Form_Open()
                dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Line_UP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
                ' This message is shown whether or not any row actually moved.
                dtShort_Msg_Width = 300 : dtShort_Msg = "*I インデックスの移動" & vbCrLf & "インデックスの移動を実行しました。"
                Call Friend_Mente_Short_Msg()

        End Select

        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Moves each checked row down by one place by swapping it with the row below it.
    ''' </summary>
    Private Sub Mente_Line_DOWN_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mente_Line_DOWN_Button.Click

        If dtMente_Page_Last_Entry <= 0 Then
            '「*W インデックスの移動 有効なインデックスが登録されてません。」
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300 : dtShort_Msg = "*W インデックスの移動" & vbCrLf & "有効なインデックスが登録されてません。"
            Call Friend_Mente_Short_Msg() : Exit Sub

        End If

        dtMente_Index_Select_Entry = 0 : dtMente_Index_Select_Check = "N"

        '列選択されている件数を算出与前提は最大１件

        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then dtMente_Index_Select_Entry += 1
        Next

        If dtMente_Index_Select_Entry <= 0 Then dtMente_Index_Select_Check = "E"

        dtMente_Select_Proc_Entry = 0

        Select Case dtMente_Index_Select_Check

            '件数が０の場合

            Case "E"
                '「*W インデックスの移動 移動するインデックスが選択されてません。」
                dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Line_DOWN_Button.Top : dtShort_Msg_Left = Left + Me.Width
                dtShort_Msg_Width = 300 : dtShort_Msg = "*W インデックスの移動" & vbCrLf & "移動するインデックスが選択されてません。"
                Call Friend_Mente_Short_Msg()

                '一件が選択された場合,末尾指定でないか確認

            Case "N"

                dtMente_Form_Control_Reqest = "T" : Call Friend_Mente_Index_Form_Term()

                ' Scans bottom-up so that a run of checked rows moves down as a block; a checked
                ' run that already ends on the last row stays where it is.
                For dtMente_Index_Loop_Entry = dtMente_Index_Last_Entry To 1 Step -1
                    'インデックスの選択があり,末尾でなく,一つ下が選択されていない

                    If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" AndAlso dtIndex(dtMente_Index_Loop_Entry - 1).Entry <> dtMente_Index_Last_Entry Then

                        ' The row below is read only inside the Entry check, so the last row never
                        ' looks past dtMente_Index_Last_Entry.
                        If dtIndex(dtMente_Index_Loop_Entry + 0).Check <> "C" Then

                            dtIndex_00 = dtIndex(dtMente_Index_Loop_Entry - 1) : dtIndex_00_Anchor = dtIndex(dtMente_Index_Loop_Entry - 1).Anchor
                            dtIndex_01 = dtIndex(dtMente_Index_Loop_Entry + 0) : dtIndex_01_Anchor = dtIndex(dtMente_Index_Loop_Entry + 0).Anchor

                            dtMente_Select_Back_Entry = dtIndex_00.Entry
                            dtIndex_00.Entry = dtIndex_01.Entry
                            dtIndex_01.Entry = dtMente_Select_Back_Entry

                            dtIndex(dtMente_Index_Loop_Entry + 0) = dtIndex_00
                            dtIndex(dtMente_Index_Loop_Entry - 1) = dtIndex_01
                            dtMente_Select_Proc_Entry += 1

                            ' As in the upward move, each position keeps its original Anchor after
                            ' the swap.
                            dtIndex(dtMente_Index_Loop_Entry - 1).Anchor = dtIndex_01_Anchor
                            dtIndex(dtMente_Index_Loop_Entry + 0).Anchor = dtIndex_00_Anchor

                        End If

                    End If

                Next

                Call Friend_Mente_Menu_Index_Set_UP()
                dtMente_Form_Control_Reqest = "O" : Call Friend_Mente_Index_Form_Open()
                dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Line_DOWN_Button.Top : dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
                dtShort_Msg_Width = 300 : dtShort_Msg = "*I インデックスの移動" & vbCrLf & "インデックスの移動を実行しました。"
                Call Friend_Mente_Short_Msg()

        End Select
        ' TopMost is restored on both paths, after either the warning or the completion message.
        Me.TopMost = True
    End Sub

End Class
