' Adds index entries to the menu form from a drop dialog or from Friend_of_Filer, and handles the
' header-click info dialog, mouse enter/leave and the index button. Friend_Menu_Drag_Drop_Mode
' checks the index mode and the free capacity, then shows the drop form.
' Friend_Menu_Drag_Drop_Mode_Index_Make merges dtIndex_Drop into dtIndex. Both registration paths
' then run the same order: close the index form, merge, save, image check, copy, and rebuild the
' data. All state is shared through module-level dt/df/dc fields, and every message is shown by
' filling the dtShort_Msg_* fields before calling Friend_Menu_Short_Msg.
Partial Public Class Friend_Menu_Form
    Inherits System.Windows.Forms.Form

    '*************************************************************************************************
    '　　機能：ドラッグ&ドロップ処理
    '*************************************************************************************************
    Private Sub Friend_Menu_Drag_Drop_Mode()

        '-------------------------------------------------------------------------------------------------
        Select Case Friend_Module_Table.dcProgram_Index_Proc_Mode
            '-------------------------------------------------------------------------------------------------

            '------------
            Case "Mast"
                '------------

            Case "Windows"
                ' The Windows special index refuses drops. The warning is placed level with the
                ' index button and just right of the form, and the method exits before any
                ' capacity check.
                dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 320
                dtShort_Msg = "*W インデックスへの登録" & vbCrLf _
                    & "Windows特殊インデックスにはドラッグ&ドロップできません。"
                Friend_Menu_Short_Msg()
                Exit Sub

            ' The access-history index is refused the same way; only the message text differs.
            Case "History"
                dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 320
                dtShort_Msg = "*W インデックスへの登録" & vbCrLf _
                    & "アクセス履歴インデックスにはドラッグ&ドロップできません。"
                Friend_Menu_Short_Msg()
                Exit Sub

        End Select

        '-------------------------------------------------------------------------------------------------

        '----------------------
        '●ドロップ可能数を取得
        dtIndex_DROP_Entry = 0

        ' When the last used entry has reached the master maximum there are no empty slots, so the
        ' method warns and stops before the drop form is ever opened.
        If dtMenu_Index_Last_Entry >= dtIndex_Mast_Max_Entry Then
            'ドロップ可能数が 0
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Index_Botton.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスへの登録" & vbCrLf _
                & "ドラッグ&ドロップ可能な空インデックスがありません。"
            Friend_Menu_Short_Msg()
            Exit Sub

        Else
            ' The free slot count is passed to the drop form. Example: a maximum of 500 with 480
            ' used gives 20 droppable entries.
            dtIndex_DROP_Entry = dtIndex_Mast_Max_Entry - dtMenu_Index_Last_Entry

        End If

        '-------------------------------------------------------------------------------------------------

        'ドロップフォームコール
        '---------------------------
        '●ドラッグ&ドロップフォーム
        ' コール引数
        dtDrop_Form_Call_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
        ' The drop form sits at the right edge of the menu form, level with Friend_Menu_Button
        ' rather than the index button.
        dtDrop_Form_Call_Left = Me.Left + Me.Width         'フォームの幅
        dtDrop_Form_Call_Entry = dtIndex_DROP_Entry

        ' Blocks until the drop form closes. Its results are read after Dispose from the shared
        ' fields dtDrop_Form_Meke_Entry (the count prepared) and dtDrop_Form_Status.
        Friend_Mente_Drop_Form.ShowDialog()
        Friend_Mente_Drop_Form.Dispose()

        ' A count of zero or less means nothing was prepared, so the method stops with the index
        ' untouched.
        If dtDrop_Form_Meke_Entry <= 0 Then
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスに登録する情報がありません。"
            Friend_Menu_Short_Msg()

            Exit Sub

        ElseIf dtDrop_Form_Status = "O" Then
            ' Status "O" means more items were dropped than there were free slots. Only the
            ' leading ones were kept, and unlike the empty case processing continues.
            dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 450
            dtShort_Msg = "*W 登録可能なインデックス数以上にドロップされました。" & vbCrLf _
                & "先頭から登録可能な情報のみ登録しました。"
            Friend_Menu_Short_Msg()

        End If

        ' Request "T" closes the index form before the arrays are rebuilt. It is reopened with "O"
        ' only after save, image check, copy and data rebuild have all run in this order.
        dtMenu_Form_Control_Reqest = "T"
        Friend_Menu_Index_Form_Term()

        Friend_Menu_Drag_Drop_Mode_Index_Make()

        ' The "Make" flag is raised only when the merged index holds at least one entry.
        If dtIndex_Last_Entry > 0 Then
            dtMenu_Form_Index_Make = "Make"
        End If

        Friend_Module_Proc_Index_Save()

        'イメージストックからサムネイル登録
        'インデックス登録されているイメージ情報をコピー
        Friend_Module_Master_Index_All_Image_Check()

        Friend_Module_Proc_Index_Copy()

        ' The display data is rebuilt from the merged index before the form is reopened, so the
        ' reopened form shows the new entries.
        Friend_Menu_Index_Data_Make()

        dtMenu_Form_Control_Reqest = "O"
        Friend_Menu_Index_Form_Open()

        ' The completion message is positioned like the earlier warnings, below the reopened index
        ' form's button.
        dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 400
        dtShort_Msg = "*I ドロップ情報のインデックス登録が完了しました。"
        Friend_Menu_Short_Msg()

        '-----------------------------
        '　●メニューフォームに移行
        '-----------------------------
        TopMost = True

    End Sub

    ''' <summary>
    ''' ドラッグアンドドロップモードインデックス登録
    ''' </summary>
    Private Sub Friend_Menu_Drag_Drop_Mode_Index_Make()
        ' The loop bound is a Short, so the drop count must fit in 16 bits.
        Dim dwMax_Loop As Short

        '=================================================================================================
        If dtMenu_Index_Last_Entry < 1 Then      '一件もインデックス登録されていない時
            '=================================================================================================

            dtMenu_Index_Last_Entry = 0

            ' With an empty index the drops fill slots from the start. Arrays are zero-based while
            ' Entry is 1-based: three drops land in dtIndex(0..2) with Entry 1, 2, 3.
            dwMax_Loop = dtDrop_Form_Meke_Entry

            For dtMenu_Index_Loop_Entry = 1 To dwMax_Loop
                dtMenu_Index_Last_Entry += 1

                dtIndex(dtMenu_Index_Last_Entry - 1) = dtIndex_Drop(dtMenu_Index_Loop_Entry - 1)
                dtIndex(dtMenu_Index_Last_Entry - 1).Entry = dtMenu_Index_Last_Entry

            Next

            ' dtIndex_Last_Entry is kept equal to the menu count, because callers test it to
            ' decide whether to flag "Make".
            dtIndex_Last_Entry = dtMenu_Index_Last_Entry

            'インデックス件数が１件以上の時
        Else
            '------------------------------------
            '●オプション選択項目：10-ドロップ位置
            '------------------------------------
            Select Case dtOption_Select_10

                ' Option 10 = 0 appends after the current last entry. The Group and Anchor values
                ' of the dropped entries stay as they came in dtIndex_Drop, and dtGroup is not
                ' touched. Option values other than 0 and 1 leave the index unchanged.
                Case 0
                    '末尾に登録

                    dwMax_Loop = dtDrop_Form_Meke_Entry

                    For dtMenu_Index_Loop_Entry = 1 To dwMax_Loop
                        dtMenu_Index_Last_Entry += 1

                        dtIndex(dtMenu_Index_Last_Entry - 1) = dtIndex_Drop(dtMenu_Index_Loop_Entry - 1)
                        dtIndex(dtMenu_Index_Last_Entry - 1).Entry = dtMenu_Index_Last_Entry

                    Next

                    dtIndex_Last_Entry = dtMenu_Index_Last_Entry


                ' Option 10 = 1 rebuilds the whole index into the scratch array dtIndex_Save,
                ' group by group in dtGroup order. The drops are inserted at the end of the group
                ' whose Group equals dtMenu_Group_Proc_Entry. A separate buffer is needed because
                ' the insert shifts every later entry while dtIndex is still being read at its old
                ' positions.
                Case 1
                    'アンカーエントリーの後ろにインサート
                    dtIndex_Save_Last_Entry = 0
                    ' If the target group has no entries, this blank value is the anchor that ends
                    ' up on the last dropped entry.
                    dtDrop_Form_Anchor = " "

                    For dtMenu_Group_Loop_Entry = 1 To dtMenu_Group_Last_Entry

                        If dtGroup(dtMenu_Group_Loop_Entry - 1).Group < dtMenu_Group_Proc_Entry Then
                            'ループ中のグループがプロセスアンカー部分より手前にある時
                            For dtMenu_Index_Loop_Entry = dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Start_Entry To dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Ended_Entry
                                ' Groups ahead of the target are copied as they are; only Entry is
                                ' renumbered to the new slot.
                                dtIndex_Save_Last_Entry += 1

                                dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMenu_Index_Loop_Entry - 1)
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry

                            Next

                        ElseIf dtGroup(dtMenu_Group_Loop_Entry - 1).Group = dtMenu_Group_Proc_Entry Then
                            '------------------------------------------
                            '●ループ中のグループがアンカー部分の場合
                            '------------------------------------------

                            'アンカー部分コピー
                            For dtMenu_Index_Loop_Entry = dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Start_Entry To dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Ended_Entry
                                dtIndex_Save_Last_Entry += 1

                                dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMenu_Index_Loop_Entry - 1)
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry

                                ' The anchor of each existing entry in the target group is
                                ' captured and cleared to "N". Only the last one captured
                                ' survives, and it is moved onto the new end of the group after
                                ' the drops.
                                dtDrop_Form_Anchor = dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"

                            Next

                            ' The drops follow the group's own entries and take its group number.
                            ' Group_Entry continues the group's use count: a group with 4 entries
                            ' receiving 2 drops gives them Group_Entry 5 and 6.
                            dwMax_Loop = dtDrop_Form_Meke_Entry

                            For dtMenu_Index_Loop_Entry = 1 To dwMax_Loop
                                dtIndex_Save_Last_Entry += 1

                                dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex_Drop(dtMenu_Index_Loop_Entry - 1)
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Group = dtGroup(dtMenu_Group_Loop_Entry - 1).Group

                                dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Use_Entry += 1
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Group_Entry = dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Use_Entry

                                ' The group end is advanced with each drop, so it points at the
                                ' last inserted slot when the loop finishes.
                                dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Ended_Entry = dtIndex_Save_Last_Entry
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = "N"

                            Next

                            'アンカー部分の最後にアンカー配置
                            dtIndex_Save(dtIndex_Save_Last_Entry - 1).Anchor = dtDrop_Form_Anchor

                            ' The group end is set from the last saved slot's Entry, which equals
                            ' dtIndex_Save_Last_Entry at this point.
                            dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Ended_Entry = dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry

                            '-------------------------------------
                            '●ループ中のグループがアンカーより後ろ
                            '-------------------------------------
                        Else
                            ' Groups after the target shift down by the number of drops, so the
                            ' new start is recorded before copying and both bounds are rewritten.
                            ' Example: the target ends at 8 and receives 2 drops, so a later group
                            ' at 9..12 becomes 11..14.
                            dtMenu_Index_Work_Entry = dtIndex_Save_Last_Entry + 1
                            For dtMenu_Index_Loop_Entry = dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Start_Entry To dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Ended_Entry
                                dtIndex_Save_Last_Entry += 1

                                dtIndex_Save(dtIndex_Save_Last_Entry - 1) = dtIndex(dtMenu_Index_Loop_Entry - 1)
                                dtIndex_Save(dtIndex_Save_Last_Entry - 1).Entry = dtIndex_Save_Last_Entry

                            Next

                            dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Start_Entry = dtMenu_Index_Work_Entry
                            dtGroup(dtMenu_Group_Loop_Entry - 1).Index_Ended_Entry = dtIndex_Save_Last_Entry

                        End If

                    Next

                    ' The rebuilt order is copied back into dtIndex with Entry renumbered from 1.
                    For dtMenu_Index_Loop_Entry = 1 To dtIndex_Save_Last_Entry
                        dtIndex(dtMenu_Index_Loop_Entry - 1) = dtIndex_Save(dtMenu_Index_Loop_Entry - 1)
                        dtIndex(dtMenu_Index_Loop_Entry - 1).Entry = dtMenu_Index_Loop_Entry

                    Next

                    ' Both counters take the new total, which includes the inserted drops.
                    dtMenu_Index_Last_Entry = dtIndex_Save_Last_Entry
                    dtIndex_Last_Entry = dtIndex_Save_Last_Entry

            End Select


        End If

    End Sub

    ''' <summary>
    ''' Friend_Module_Add_Index_Check sets dcProgram_Add_File_Mode, and only "Make" proceeds.
    ''' "Nothing" and "Over" warn; any other value exits silently. The merge reads dtIndex_Drop and
    ''' dtDrop_Form_Meke_Entry, so these must be filled before the rebuild.
    ''' </summary>
    Public Sub Friend_Menu_Friend_of_Filer_Mode()

        Friend_Module_Add_Index_Check()

        Select Case Friend_Module_Table.dcProgram_Add_File_Mode
            Case "Make"
                '追加選択の場合

            Case "Nothing"
                ' In this path the message is offset by the panel width rather than the form
                ' width.
                dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
                dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*W 「Friend_of_Filer」から登録" _
                    & vbCrLf & "登録するインデックス情報が未作成です。"
                Friend_Menu_Short_Msg()

                Exit Sub

            Case "Over"
                dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
                dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                dtShort_Msg_Width = 350
                dtShort_Msg = "*W 「Friend_of_Filer」から登録" _
                        & vbCrLf & "インデックスが満杯となるため登録できません。"
                Friend_Menu_Short_Msg()

                Exit Sub

            Case Else
                Exit Sub

        End Select


        '-------------------------------------------------------------------------------------------------

        dtMenu_Form_Control_Reqest = "T"

        ' Uses the same close, merge, save, image, copy and data order as the drop path. It
        ' finishes by switching to windows mode 1 through Friend_Menu_Sub_Windows_Control instead
        ' of reopening the index form with "O".
        Friend_Menu_Index_Form_Term()
        Friend_Menu_Drag_Drop_Mode_Index_Make()
        If dtIndex_Last_Entry > 0 Then
            dtMenu_Form_Index_Make = "Make"
        End If
        Friend_Module_Proc_Index_Save()

        'イメージストックからサムネイル登録
        'インデックス登録されているイメージ情報をコピー
        Friend_Module_Master_Index_All_Image_Check()
        Friend_Module_Proc_Index_Copy()

        Friend_Menu_Index_Data_Make()

        dtMenu_Form_Windows_Mode = 1

        Friend_Menu_Sub_Windows_Control()


        '---------------------------------------------------
        '●オプション選択項目：10-ドロップ位置
        '---------------------------------------------------

        Select Case dtOption_Select_10

            ' The result message follows option 10, matching the two placements done by the merge.
            ' WTime "L" is set for both messages.
            Case 0
                dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
                dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*I 「Friend_of_Filer」から登録" _
                    & vbCrLf & "インデックスの最後に登録しました。"
                dtShort_Msg_WTime = "L"
                Friend_Menu_Short_Msg()

            Case 1
                dtShort_Msg_Top = Me.Top + Friend_Menu_Index_Panel.Top + Friend_Menu_Button.Top
                dtShort_Msg_Left = Me.Left + Friend_Menu_Index_Panel.Width
                dtShort_Msg_Width = 400
                dtShort_Msg = "*I 「Friend_of_Filer」から登録" _
                    & vbCrLf & "表示中インデックスグループの最後に登録しました。"
                dtShort_Msg_WTime = "L"
                Friend_Menu_Short_Msg()

        End Select

    End Sub

    ''' <summary>
    ''' Disabling and re-enabling the timer restarts its interval, so the tool message counts from
    ''' this click at the newly recorded cursor point. The info dialog then opens.
    ''' </summary>
    Private Sub Friend_Menu_Hdr_PictureBox_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Hdr_PictureBox.Click

        'ヘッダのアイコンをクリックでマウスコントロールメッセージ表示

        Friend_Tool_Msg_Timer.Enabled = False
        dtTool_Mouse_Select = "Friend_Menu_Hdr_PictureBox"

        dtTool_Mouse_Point = New Point(Cursor.Position.X, Cursor.Position.Y)
        Friend_Tool_Msg_Timer.Interval = dtTool_Msg_Interval_Time
        Friend_Tool_Msg_Timer.Enabled = True


        Friend_Menu_User_Data_Proc()

    End Sub

    Private Sub Friend_Menu_User_Data_Proc()

        ' The current process supplies the memory figures shown at the end of the dialog.
        Dim Process_Info As Process = Process.GetCurrentProcess()

        ' The header depends on options 16 and 59; three of their combinations produce a header
        ' text.
        If dtOption_Select_16 = 0 And dtOption_Select_59 = 0 Then
            dsMsgDialog_Msg = "【ソフト名称】ショートカットの友     Friend of Shortcut" & vbCrLf _
                    & "【　用　途　】インデックス型ランチャー" & vbCrLf _
                    & vbCrLf _
                    & "       「Friend of Shortcut」をご利用頂きありがとうございます。" & vbCrLf _
                    & vbCrLf _
                    & "        試用期間中のため、一部の機能が制限されてます。" & vbCrLf _
                    & "          ・コンピュータ      　 : " & dcProgram_Host_Name & vbCrLf _
                    & "          ・ご利用ユーザ       : " & dcProgram_User_Name & " " & vbCrLf _
                    & vbCrLf

        ElseIf dtOption_Select_16 = 0 And dtOption_Select_59 = 1 Then
            dsMsgDialog_Msg = "【ソフト名称】ショートカットの友     Friend of Shortcut" & vbCrLf _
                    & "【　用　途　】インデックス型ランチャー" & vbCrLf _
                    & vbCrLf _
                    & "　      「Friend of Shortcut」をご利用頂きありがとうございます。" & vbCrLf _
                    & "          ・ライセンス          : 一般ユーザ　　  " & vbCrLf _
                    & "          ・セットアップ        : 日付【" & dcProgram_Reg_Setup_Date & "】" & vbCrLf _
                    & "          ・コンピュータ        : " & dcProgram_Host_Name & vbCrLf _
                    & "          ・ご利用ユーザ      : " & dcProgram_User_Name & " " & vbCrLf _
                    & vbCrLf

        ElseIf dtOption_Select_16 = 1 And dtOption_Select_59 = 1 Then
            dsMsgDialog_Msg = "【ソフト名称】ショートカットの友     Friend of Shortcut" & vbCrLf _
                    & "【　用　途　】インデックス型ランチャー" & vbCrLf _
                    & vbCrLf _
                    & "　   　  「Friend of Shortcut」をご利用頂きありがとうございます。" & vbCrLf _
                    & "          ・ライセンス         : 拡張ユーザ　　  " & vbCrLf _
                    & "          ・セットアップ       : 日付【" & dcProgram_Reg_Setup_Date & "】" & vbCrLf _
                    & "          ・コンピュータ       : " & dcProgram_Host_Name & vbCrLf _
                    & "          ・ご利用ユーザ     : " & dcProgram_User_Name & " " & vbCrLf _
                    & vbCrLf

        End If

        ' Page, group and index counts are appended, and memory is converted from bytes to MB.
        ' Example: WorkingSet64 of 52428800 gives 50, formatted by "#.#0" as "50.00 MB".
        dsMsgDialog_Msg += "          ・作成ページ数              　 " _
            & CStr(dtMenu_Page_Last_Entry) & " page " & vbCrLf _
            & "          ・作成グループ数           　 " _
            & CStr(dtMenu_Group_Last_Entry) & " group " & vbCrLf _
            & "          ・ご利用インデック数          " _
            & CStr(dtMenu_Index_Last_Entry) & " entry / " _
            & CStr(dtIndex_Mast_Max_Entry) & " entry" & vbCrLf _
            & "          ・物理メモリ使用量            " _
            & Format(Process_Info.WorkingSet64 / 1024.0 / 1024.0, "#.#0") & " MB" & vbCrLf _
            & "          ・仮想メモリ使用量            " _
            & Format(Process_Info.VirtualMemorySize64 / 1024.0 / 1024.0, "#.#0") & " MB"

        ' The OK dialog is shown modally once the message text is complete, and disposed after it
        ' closes.
        Friend_Messge_OK_Form.ShowDialog()
        Friend_Messge_OK_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Acts only when no quit, left, key, page or windows-mode-4 state is active. A second entry
    ''' between 0.2 s and 0.6 s after the last stamp switches to windows mode 1 (the limit is 1.0 s
    ''' when option 22 is 1); any other gap just records a new stamp. Example: entries at 10.0 and
    ''' 10.4 switch modes, while entries at 10.0 and 10.1 only reset the stamp.
    ''' </summary>
    Private Sub Friend_Menu_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter

        If dfMenu_Form_Quit_Mode <> "QUIT" AndAlso dfMenu_Form_Left_Mode <> "YES" AndAlso
                dfMenu_Form_KeyS_Mode <> "YES" AndAlso dfMenu_Form_Page_Mode <> "YES" AndAlso
                    dtMenu_Form_Windows_Mode <> 4 Then

            ' The term timer is stopped while the pointer is over the form, unless windows mode is
            ' already 1.
            If dtMenu_Form_Windows_Mode <> 1 Then
                dfMenu_Form_Term_Timer_Mode = "STOP"
            End If

            Select Case dtOption_Select_22

                Case 0
                    ' Timer() counts seconds since midnight, so across midnight the difference
                    ' goes negative, falls under 0.2, and only resets the stamp.
                    dfMenu_Form_Timer_1 = Microsoft.VisualBasic.Timer()

                    If (dfMenu_Form_Timer_1 - dfMenu_Form_Timer_0) > 0.6 Or (dfMenu_Form_Timer_1 - dfMenu_Form_Timer_0) < 0.2 Then
                        dfMenu_Form_Timer_0 = dfMenu_Form_Timer_1

                    Else
                        dtMenu_Form_Windows_Mode = 1
                        Friend_Menu_Sub_Windows_Control()

                        ' With option 3 set to 2, the index form is also opened.
                        If dtOption_Select_03 = 2 Then
                            dtMenu_Form_Control_Reqest = "O"
                            Friend_Menu_Index_Form_Open()
                        End If

                        dfMenu_Form_Timer_0 = dfMenu_Form_Timer_1
                        ' Clearing the mode after the switch undoes the "STOP" set above.
                        dfMenu_Form_Term_Timer_Mode = ""

                    End If

                Case 1

                    dfMenu_Form_Timer_1 = Microsoft.VisualBasic.Timer()

                    If (dfMenu_Form_Timer_1 - dfMenu_Form_Timer_0) > 1.0 Or (dfMenu_Form_Timer_1 - dfMenu_Form_Timer_0) < 0.2 Then
                        dfMenu_Form_Timer_0 = dfMenu_Form_Timer_1
                    Else
                        dtMenu_Form_Windows_Mode = 1
                        Friend_Menu_Sub_Windows_Control()

                        If dtOption_Select_03 = 2 Then
                            dtMenu_Form_Control_Reqest = "O"
                            Friend_Menu_Index_Form_Open()
                        End If

                        dfMenu_Form_Timer_0 = dfMenu_Form_Timer_1
                        dfMenu_Form_Term_Timer_Mode = ""

                    End If


            End Select

            '-----------------------------
            '　●メニューフォームに移行
            '-----------------------------
            TopMost = True

        End If

    End Sub

    ''' <summary>
    ''' Leaving clears the "STOP" set on entry, under the same mode guards except the windows-mode-4
    ''' check.
    ''' </summary>
    Private Sub Friend_Menu_Form_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave

        If dfMenu_Form_Quit_Mode <> "QUIT" AndAlso dfMenu_Form_Left_Mode <> "YES" AndAlso
                dfMenu_Form_KeyS_Mode <> "YES" AndAlso dfMenu_Form_Page_Mode <> "YES" Then

            dfMenu_Form_Term_Timer_Mode = ""

        End If

    End Sub

    Private Sub Friend_Menu_Index_Botton_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Index_Botton.Click

        ' Clearing the key mode lets the mouse enter/leave handlers act again, since they skip
        ' while it is "YES". The button is disabled during processing so a second click cannot
        ' re-enter.
        dfMenu_Form_KeyS_Mode = ""
        Friend_Menu_Index_Botton.Enabled = False
        Friend_Menu_Index_Botton_Click_Proc()
        Friend_Menu_Index_Botton.Enabled = True

        ' In memory mode 1 the action is logged as fixed-width padded text.
        If dcProgram_Memory_Mode = 1 Then
            dcLog_Data = "Menu Index Open          "
            Friend_Module_Log_Sub_Memory_Data()
        End If

    End Sub

End Class
