' Handles the maintenance form's index buttons: toggling group anchors, selecting and clearing
' entries, showing or hiding the index panel, turning deleted entries into unused ones, and
' inserting unused entries after selected ones. All of them work on the shared dtIndex array,
' whose first dtMente_Index_Last_Entry slots are live and whose Check field is "C" for a selected
' entry. Every button action first refuses to run while dtMente_Page_Last_Entry is zero or less.
' Results and refusals are reported by filling dtShort_Msg_Top, dtShort_Msg_Left,
' dtShort_Msg_Width and dtShort_Msg and then calling Friend_Mente_Short_Msg. Entry changes are
' bracketed by closing the index form (request "T", then Friend_Mente_Index_Form_Term) and
' reopening it (request "O", then Friend_Mente_Index_Form_Open), with
' Friend_Mente_Menu_Index_Set_UP and Friend_Menu_Button_ReSet in between whenever anchors, status
' or entry order change.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

#Region "   Procedure  Codes                                                                    "
    ''' <summary>
    ''' Toggles the group anchor of every selected entry: "A" becomes "N", any other value becomes
    ''' "A", and each entry's selection is cleared as it is toggled.
    ''' </summary>
    Private Sub Mente_アンカー_Button_Click(sender As Object, e As EventArgs) _
                Handles Mente_アンカー_Button.Click
        ' With no pages built there are no entries to act on, so only a warning is shown and
        ' nothing is changed; the other buttons open with the same guard.
        If dtMente_Page_Last_Entry <= 0 Then
            ' The message is placed level with a button (form Top plus panel Top plus button Top)
            ' and just right of the menu panel (form Left plus panel width); some messages use
            ' form Left plus form Width to sit beside the whole form instead.
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''               123456789+123456789+
            dtShort_Msg = "*W グループアンカーの設定及び解除" & vbCrLf &
                          "有効なインデックスが登録されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        ' This first pass only counts the selected entries, so the capacity check below can refuse
        ' the whole request before any entry is touched.
        dtMente_Index_Select_Entry = 0
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
            End If
        Next
        If dtMente_Index_Select_Entry > 0 Then
            ' Every selected entry is counted as a new group, whatever its current anchor; e.g.
            ' with 8 groups in use, 3 selected and a maximum of 10, 10 < 11 and the request is
            ' refused.
            If dtGroup_Max_Entry < (dtGroup_Last_Entry + dtMente_Index_Select_Entry) Then
                dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_アンカー_Button.Top
                dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
                dtShort_Msg_Width = 450
                ''               123456789+123456789+123456789+
                dtShort_Msg = "*W グループアンカーの設定及び解除" & vbCrLf &
                              "グループ管理数が不足するため実行できません。"
                Friend_Mente_Short_Msg()
                Exit Sub
            End If
        Else
                ' No entry is selected, so there is nothing to toggle.
                dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_アンカー_Button.Top
                dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
                dtShort_Msg_Width = 300
                ''               123456789+123456789+123456789+
                dtShort_Msg = "*W グループアンカーの設定及び解除" & vbCrLf &
                                     "選択されたインデックスがありません。"
                Friend_Mente_Short_Msg()
                Exit Sub
        End If

        ' The second pass does the toggling and recounts, so the number in the result message is
        ' the number of entries actually changed.
        dtMente_Index_Select_Entry = 0
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                dtIndex(dtMente_Index_Loop_Entry - 1).Check = " "
                ''↓↓↓++++↓↓↓
                Select Case dtIndex(dtMente_Index_Loop_Entry - 1).Anchor ''+++
                    Case "A"                                             ''+++
                        dtIndex(dtMente_Index_Loop_Entry - 1).Anchor = "N" ''+++
                    Case Else                                            ''+++
                        dtIndex(dtMente_Index_Loop_Entry - 1).Anchor = "A" ''+++
                End Select                                               ''+++
                ''↑↑↑++++↑↑↑
                dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
            End If
        Next
        ' The index form is closed before the menu layout is rebuilt from the new anchors, and it
        ' is reopened afterwards so it shows the rebuilt pages.
        dtMente_Form_Control_Reqest = "T"
        Friend_Mente_Index_Form_Term()

        Friend_Mente_Menu_Index_Set_UP()
        Friend_Menu_Button_ReSet()
        dtMente_Form_Control_Reqest = "O"
        Friend_Mente_Index_Form_Open()
        dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_アンカー_Button.Top
        dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
        dtShort_Msg_Width = 300
        ''               123456789+123456789+123456789+
        dtShort_Msg = "*I グループアンカーの設定及び解除" & vbCrLf &
                                     CStr(dtMente_Index_Select_Entry) & " エントリの設定及び解除を実行しました。"
        Friend_Mente_Short_Msg()
        ' dtPage_Make_Status is read after the rebuild; "O" is reported as exceeding the 99-page
        ' limit, and this warning follows the success message already shown.
        If dtPage_Make_Status = "O" Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_アンカー_Button.Top
            dtShort_Msg_Left = Left + Width
            dtShort_Msg_Width = 450
            ''               123456789+123456789+123456789+123456789+
            dtShort_Msg = "*W インデックスのページ管理" & vbCrLf &
                          "インデックスのページ管理が制限オーバ「99ページ」です。"
            Friend_Mente_Short_Msg()
        End If
        TopMost = True
    End Sub

    ''' <summary>
    ''' Marks every entry on the displayed page as selected; entries on other pages keep their Check
    ''' value.
    ''' </summary>
    Private Sub Mente_All_Check_Button_Click(sender As Object, e As EventArgs) Handles Mente_All_Check_Button.Click
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_All_Check_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''              123456789+123456789+123456789+
            dtShort_Msg = "*W 表示インデックスの全選択" & vbCrLf &
                                     "有効なインデックスが登録されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If
        ' dtMente_Page_Proc_Entry is the 1-based number of the displayed page and must lie within
        ' 1 to dtMente_Page_Last_Entry, since it indexes dtPage after one is subtracted.
        If dtMente_Page_Proc_Entry >= 1 And dtMente_Page_Proc_Entry <= dtMente_Page_Last_Entry Then
            ''正常処理
        Else
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_All_Check_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''              123456789+123456789+123456789+
            dtShort_Msg = "*W 表示インデックスの全選択" & vbCrLf &
                                     "有効なページが表示されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        dtMente_Index_Select_Entry = 0
        ' Start_Entry and Ended_Entry are 1-based entry numbers; e.g. a page running from 11 to 20
        ' sets Check on dtIndex(10) through dtIndex(19).
        dtMente_Index_Start_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Start_Entry
        dtMente_Index_Ended_Entry = dtPage(dtMente_Page_Proc_Entry - 1).Ended_Entry
        For dtMente_Index_Loop_Entry = dtMente_Index_Start_Entry To dtMente_Index_Ended_Entry
            dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C"
            dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
        Next
        ' Only Check values change, so the form is just closed and reopened to redraw the marks,
        ' and the menu layout is not rebuilt.
        dtMente_Form_Control_Reqest = "T"
        Friend_Mente_Index_Form_Term()
        dtMente_Form_Control_Reqest = "O"
        Friend_Mente_Index_Form_Open()
        dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_All_Check_Button.Top
        dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
        dtShort_Msg_Width = 300
        ''               123456789+123456789+123456789+
        dtShort_Msg = "*I 表示インデックスの全選択" & vbCrLf &
                                     "表示ページ内のインデックスを全て選択しました。"
        Friend_Mente_Short_Msg()
        TopMost = True
    End Sub

    ''' <summary>
    ''' Clears the selection on all live entries, not only on the displayed page.
    ''' </summary>
    Private Sub Mente_ReSet_Button_Click(sender As Object, e As EventArgs) Handles Mente_ReSet_Button.Click
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''               123456789+123456789+
            dtShort_Msg = "*W 選択済インデックスの解除" & vbCrLf &
                                     "有効なインデックスが登録されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        dtMente_Index_ReSet_Entry = 0
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            ' Any Check value other than a blank counts as selected here and is reset, so the
            ' count covers every entry that actually changed.
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = " " Then
            Else
                dtIndex(dtMente_Index_Loop_Entry - 1).Check = " "
                dtMente_Index_ReSet_Entry = dtMente_Index_ReSet_Entry + 1
            End If
        Next
        ' The form is redrawn only when something was cleared; otherwise only a warning is shown.
        If dtMente_Index_ReSet_Entry > 0 Then
            dtMente_Form_Control_Reqest = "T"
            Friend_Mente_Index_Form_Term()
            dtMente_Form_Control_Reqest = "O"
            Friend_Mente_Index_Form_Open()
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_ReSet_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''               123456789+123456789+
            dtShort_Msg = "*I 選択済インデックスの解除" & vbCrLf &
                                     "選択されたインデックスの選択を解除しました。"
            Friend_Mente_Short_Msg()
        Else
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_ReSet_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''               123456789+123456789+
            dtShort_Msg = "*W 選択済インデックスの解除" & vbCrLf &
                                     "選択されたインデックスはありません。"
            Friend_Mente_Short_Msg()
        End If
        TopMost = True
    End Sub
    ''' <summary>
    ''' dtMente_Form_Panel_Mode holds "O" while the panel is shown and "T" while it is hidden. Each
    ''' click flips it, closes or opens the index form to match, and labels the button with the
    ''' action the next click will take.
    ''' </summary>
    Private Sub Mente_Panel_Button_Click(sender As Object, e As EventArgs) Handles Mente_Panel_Button.Click
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''                123456789+123456789+
            dtShort_Msg = "*W インデックスの表示及び非表示" & vbCrLf &
                "有効なインデックスが登録されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If
        If dtMente_Form_Panel_Mode = "O" Then
            dtMente_Form_Panel_Mode = "T"
            dtMente_Form_Control_Reqest = "T"
            Friend_Mente_Index_Form_Term()
            Mente_Panel_Button.Text = "表示"
        Else
            dtMente_Form_Panel_Mode = "O"
            dtMente_Form_Control_Reqest = "O"
            Friend_Mente_Index_Form_Open()
            Mente_Panel_Button.Text = "非表示"
        End If
        TopMost = True
    End Sub
    ''' <summary>
    ''' Sets only the recorded state and the label, not the form itself, so the next click on the
    ''' panel button takes the hide branch.
    ''' </summary>
    Private Sub Mente_Panel_Button_Change()
        dtMente_Form_Panel_Mode = "O"
        Mente_Panel_Button.Text = "非表示"
    End Sub

    Private Sub Mente_Index_削除_未使用_Button_Click(sender As Object, e As EventArgs) _
                Handles Mente_Index_削除_未使用_Button.Click

        ' The click handler only forwards to the procedure, so the same work can run without a
        ' click event.
        Mente_Index_削除_未使用_Button_Proc()

    End Sub
    ''' <summary>
    ''' Turns selected entries whose Status is "D" back into blank, unused entries in the same
    ''' position, keeping their Entry number and anchor.
    ''' </summary>
    Private Sub Mente_Index_削除_未使用_Button_Proc()
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Page_UP_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''               123456789+123456789+
            dtShort_Msg = "*W 削除インデックスの未使用切替" & vbCrLf &
                                     "有効なインデックスが登録されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        dtMente_Index_Select_Entry = 0
        ' Validation pass: a single selected entry whose Status is not "D" aborts the whole
        ' request before anything changes, so the conversion is all or nothing.
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                If dtIndex(dtMente_Index_Loop_Entry - 1).Status = "D" Then
                    dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
                Else
                    dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_削除_未使用_Button.Top
                    dtShort_Msg_Left = Left + Width
                    dtShort_Msg_Width = 300
                    ''                     123456789+123456789+123456789+
                    dtShort_Msg = "*W 削除インデックスの未使用切替" & vbCrLf &
                                             "対象外（未削除）のインデックスが選択されています。"
                    Friend_Mente_Short_Msg()
                    Exit Sub
                End If
            End If
        Next
        ' Reached only when nothing is selected, because any selected entry that is not deleted
        ' has already caused an exit above.
        If dtMente_Index_Select_Entry <= 0 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_削除_未使用_Button.Top
            dtShort_Msg_Left = Left + Width
            dtShort_Msg_Width = 300
            ''                123456789+123456789+123456789+
            dtShort_Msg = "*W 削除インデックスの未使用切替" & vbCrLf &
                                     "削除されたインデックスはありません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        ' The form is closed before the entries are rewritten and is reopened only after the menu
        ' has been rebuilt.
        dtMente_Form_Control_Reqest = "T"
        Friend_Mente_Index_Form_Term()

        dtMente_Index_Select_Entry = 0
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" _
                    And dtIndex(dtMente_Index_Loop_Entry - 1).Status = "D" Then
                ' The old entry is kept in dtIndex_00 so its Entry number and Anchor survive the
                ' reset from dtIndex_Init; every other field, Check included, is replaced.
                dtIndex_00 = dtIndex(dtMente_Index_Loop_Entry - 1)
                dtIndex(dtMente_Index_Loop_Entry - 1) = dtIndex_Init
                dtIndex(dtMente_Index_Loop_Entry - 1).Status = "N"
                ' Width and Button_Width come from the dtIndex_Not_Use template, not from
                ' dtIndex_Init.
                dtIndex(dtMente_Index_Loop_Entry - 1).Width = dtIndex_Not_Use.Index_Width
                dtIndex(dtMente_Index_Loop_Entry - 1).Button_Width = dtIndex_Not_Use.Index_Button_Width
                dtIndex(dtMente_Index_Loop_Entry - 1).Entry = dtIndex_00.Entry
                dtIndex(dtMente_Index_Loop_Entry - 1).Anchor = dtIndex_00.Anchor
                dtIndex(dtMente_Index_Loop_Entry - 1).Check = " "
                dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
            End If
        Next
        ' The rebuild, reopen and result message happen only when at least one entry was
        ' converted.
        If dtMente_Index_Select_Entry > 0 Then
            Friend_Mente_Menu_Index_Set_UP()
            Friend_Menu_Button_ReSet()
            dtMente_Form_Control_Reqest = "O"
            Friend_Mente_Index_Form_Open()
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_削除_未使用_Button.Top
            dtShort_Msg_Left = Left + Width
            dtShort_Msg_Width = 400
            ''                123456789+123456789+123456789+123456789+
            dtShort_Msg = "*I 削除インデックスの未使用切替" & vbCrLf &
                                     CStr(dtMente_Index_Select_Entry) & " エントリを未使用にしました。"
            Friend_Mente_Short_Msg()
        End If
        TopMost = True
    End Sub

    Private Sub Mente_Index_未使用_追加_Button_Click(sender As Object, e As EventArgs) _
                Handles Mente_Index_未使用_追加_Button.Click
        ' As with the delete button, the handler only forwards to the procedure.
        Mente_Index_未使用_追加_Button_Click_Proc()

    End Sub
    ''' <summary>
    ''' Inserts one blank entry directly after each selected entry, renumbers all entries, and moves
    ''' each selected entry's anchor onto its new neighbour.
    ''' </summary>
    Private Sub Mente_Index_未使用_追加_Button_Click_Proc()
        If dtMente_Page_Last_Entry <= 0 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_未使用_追加_Button.Top
            dtShort_Msg_Left = Left + Friend_Menu_Panel.Width
            dtShort_Msg_Width = 300
            ''               123456789+123456789+
            dtShort_Msg = "*W 未使用インデックスの追加" & vbCrLf &
                                     "有効なインデックスが登録されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If
        dtMente_Index_Select_Entry = 0
        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
            End If
        Next
        If dtMente_Index_Select_Entry < 1 Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_未使用_追加_Button.Top
            dtShort_Msg_Left = Left + Width
            dtShort_Msg_Width = 400
            ''                 123456789+123456789+123456789+123456789+
            dtShort_Msg = "*W 未使用インデックスの追加" & vbCrLf &
                                     "追加するインデックスが選択されてません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        ' The grown list must stay strictly below dtIndex_Mast_Max_Entry; e.g. with a maximum of
        ' 100 and 97 entries, selecting 2 gives 99 and runs, while selecting 3 gives 100 and is
        ' refused.
        If dtIndex_Mast_Max_Entry <= dtMente_Index_Last_Entry + dtMente_Index_Select_Entry Then
            dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_未使用_追加_Button.Top
            dtShort_Msg_Left = Left + Width
            dtShort_Msg_Width = 400
            ''                123456789+123456789+123456789+123456789+
            dtShort_Msg = "*W 未使用インデックスの追加" & vbCrLf &
                                     "インデックスがオーバフローするため実行できません。"
            Friend_Mente_Short_Msg()
            Exit Sub
        End If

        dtMente_Form_Control_Reqest = "T"
        Friend_Mente_Index_Form_Term()

        ' The list is rebuilt in dtIndex_Save and copied back afterwards, so that insertions never
        ' overwrite dtIndex entries the loop has not read yet.
        dtIndex_Save_Max_Entry = dtIndex_Mast_Max_Entry  '' 01変更
        dtIndex_Save_Last_Entry = 0
        dtMente_Index_Select_Entry = 0

        For dtMente_Index_Loop_Entry = 1 To dtMente_Index_Last_Entry
            ' dtIndex_Save_Last_Entry is the current write position: each source entry advances it
            ' once, and each selected entry advances it a second time for the inserted blank.
            dtIndex_Save_Last_Entry = dtIndex_Save_Last_Entry + 1
            If dtIndex(dtMente_Index_Loop_Entry - 1).Check = "C" Then
                dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMente_Index_Loop_Entry - 1)
                ' Entry is renumbered to the new position in every copy, so entry numbers stay
                ' consecutive from 1.
                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
                ' Both cases clear the selection and set the original's anchor to "N"; only the
                ' inserted entry's anchor differs, taking "A" when the original had it. E.g.
                ' entries 1, 2, 3 with entry 2 selected and anchored become 1, 2 (anchor N), a new
                ' 3 (anchor A), and the old 3 renumbered as 4.
                Select Case dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor
                    Case "A"
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Check = " "
                        dtIndex_Save_Last_Entry = dtIndex_Save_Last_Entry + 1
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex_Init ''02追加
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry ''02追加
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "A"
                    Case Else
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Check = " "
                        dtIndex_Save_Last_Entry = dtIndex_Save_Last_Entry + 1
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex_Init ''02追加
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry ''02追加
                        dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"
                End Select
                dtMente_Index_Select_Entry = dtMente_Index_Select_Entry + 1
            Else
                dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMente_Index_Loop_Entry - 1)
                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
            End If
        Next
        ' Only the first dtIndex_Save_Last_Entry slots are copied back, and both length counters
        ' are then set to that value so they agree on the new size.
        For dtMente_Index_Loop_Entry = 1 To dtIndex_Save_Last_Entry
            dtIndex(dtMente_Index_Loop_Entry - 1) = dtIndex_Save(dtMente_Index_Loop_Entry - 1)
        Next
        dtMente_Index_Last_Entry = dtIndex_Save_Last_Entry
        dtIndex_Last_Entry = dtIndex_Save_Last_Entry
        ' The menu layout is rebuilt from the renumbered entries before the form is reopened.
        Friend_Mente_Menu_Index_Set_UP()
        Friend_Menu_Button_ReSet()
        dtMente_Form_Control_Reqest = "O"
        Friend_Mente_Index_Form_Open()
        dtShort_Msg_Top = Top + Friend_Menu_Panel.Top + Mente_Index_未使用_追加_Button.Top
        dtShort_Msg_Left = Left + Width
        dtShort_Msg_Width = 400
        ''                123456789+123456789+123456789+123456789+
        dtShort_Msg = "*I 未使用インデックスの追加" & vbCrLf &
                                 CStr(dtMente_Index_Select_Entry) & " エントリの未使用インデックスを追加しました。"
        Friend_Mente_Short_Msg()
        TopMost = True
    End Sub
    ''↓↓↓　短縮キー変更を実行後のの再表示の為のサブルーチンパブリック移行　↓↓↓
    Public Sub Friend_Public_Sub_Index_Close_Reqest()

        ' Public, so that code outside this form can run the same close, rebuild and reopen cycle
        ' used by the edit buttons; the routine itself sets no entry fields.
        dtMente_Form_Control_Reqest = "T"

        Friend_Mente_Index_Form_Term()
        Friend_Mente_Menu_Index_Set_UP()
        Friend_Menu_Button_ReSet()
        dtMente_Form_Control_Reqest = "O"
        Friend_Mente_Index_Form_Open()
        TopMost = True
    End Sub
    ''↑↑↑　短縮キー変更を実行後のの再表示の為のサブルーチンパブリック移行　↑↑↑

#End Region
End Class
