' Handles the events of the option form. Four tab buttons choose which of four panels is shown.
' Each other control writes its state into a shared option variable (the dtOption_Select_nn
' family, dtIndex_Not_Use and related flags), and the close button saves those variables through
' Friend_Module_Registry. Panel switching always goes the same way: a button handler stores a mode
' string in Folder_Option_Pannel_Open_Mode, then calls Friend_Option_Select_Proc, which reads that
' string. NumericUpDown handlers for plain options copy values only while dtOption_Form_Status is
' "OPEN", but radio buttons, check boxes and the font-size boxes write whatever the status. The
' unused-index size buttons combine their size with the font mode in dtOption_Select_25 to pick a
' preview height.
Partial Public Class Friend_Option_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the panel named by Folder_Option_Pannel_Open_Mode at the shared open position and sends
    ''' each other panel to its own close position. It disables the shown panel's button, so
    ''' clicking the current tab again raises nothing. It then sets ptPonit_Start to the form's
    ''' Left/Top and ptPonit_Mouse to 50 pixels right of the header panel's left edge and 50 below
    ''' its bottom. For example, a form at (100, 200) with the header at Left 0, Top 0, Height 30
    ''' gives ptPonit_Mouse = (150, 280).
    ''' </summary>
    Private Sub Friend_Option_Select_Proc()
        ' The comparison is against exact strings. A mode matching none of the four cases moves no
        ' panel and changes no button, but the point calculation after the Select still runs.
        Select Case Folder_Option_Pannel_Open_Mode

            Case "Menu"
                'メニューオプション
                Friend_Option_Menu_Panel.Top = Folder_Option_Pannel_Open_Top
                Friend_Option_Menu_Panel.Left = Folder_Option_Pannel_Open_Left
                Friend_Option_Index_1_Panel.Top = Friend_Option_Index_1_Panel_Close_Top
                Friend_Option_Index_1_Panel.Left = Friend_Option_Index_1_Panel_Close_Left
                Friend_Option_Index_2_Panel.Top = Friend_Option_Index_2_Panel_Close_Top
                Friend_Option_Index_2_Panel.Left = Friend_Option_Index_2_Panel_Close_Left
                Friend_Option_Unused_Panel.Top = Friend_Option_Unused_Panel_Close_Top
                Friend_Option_Unused_Panel.Left = Friend_Option_Unused_Panel_Close_Left
                ' Exactly one button is disabled in each case, and it is always the one for the
                ' panel now at the open position.
                Friend_Option_Menu_Button.Enabled = False
                Friend_Option_Index_1_Button.Enabled = True
                Friend_Option_Index_2_Button.Enabled = True
                Friend_Option_Unused_Button.Enabled = True
                Exit Select

            Case "Index_1"
                'インデックス―１オプション
                Friend_Option_Menu_Panel.Top = Friend_Option_Menu_Panel_Close_Top
                Friend_Option_Menu_Panel.Left = Friend_Option_Menu_Panel_Close_Left
                ' Same pattern as the "Menu" case, but Index_1 takes the open position and the
                ' Menu panel goes back to its own close coordinates.
                Friend_Option_Index_1_Panel.Top = Folder_Option_Pannel_Open_Top
                Friend_Option_Index_1_Panel.Left = Folder_Option_Pannel_Open_Left
                Friend_Option_Index_2_Panel.Top = Friend_Option_Index_2_Panel_Close_Top
                Friend_Option_Index_2_Panel.Left = Friend_Option_Index_2_Panel_Close_Left
                Friend_Option_Unused_Panel.Top = Friend_Option_Unused_Panel_Close_Top
                Friend_Option_Unused_Panel.Left = Friend_Option_Unused_Panel_Close_Left
                Friend_Option_Menu_Button.Enabled = True
                Friend_Option_Index_1_Button.Enabled = False
                Friend_Option_Index_2_Button.Enabled = True
                Friend_Option_Unused_Button.Enabled = True
                Exit Select

            Case "Index_2"
                'インデックス―２オプション
                Friend_Option_Menu_Panel.Top = Friend_Option_Menu_Panel_Close_Top
                Friend_Option_Menu_Panel.Left = Friend_Option_Menu_Panel_Close_Left
                Friend_Option_Index_1_Panel.Top = Friend_Option_Index_1_Panel_Close_Top
                Friend_Option_Index_1_Panel.Left = Friend_Option_Index_1_Panel_Close_Left
                ' Index_2 takes the open position here. The other three panels return to their
                ' per-panel close coordinates.
                Friend_Option_Index_2_Panel.Top = Folder_Option_Pannel_Open_Top
                Friend_Option_Index_2_Panel.Left = Folder_Option_Pannel_Open_Left
                Friend_Option_Unused_Panel.Top = Friend_Option_Unused_Panel_Close_Top
                Friend_Option_Unused_Panel.Left = Friend_Option_Unused_Panel_Close_Left
                Friend_Option_Menu_Button.Enabled = True
                Friend_Option_Index_1_Button.Enabled = True
                Friend_Option_Index_2_Button.Enabled = False
                Friend_Option_Unused_Button.Enabled = True

                Exit Select

            Case "Unused"
                '除外インデックスオプション
                Friend_Option_Menu_Panel.Top = Friend_Option_Menu_Panel_Close_Top
                Friend_Option_Menu_Panel.Left = Friend_Option_Menu_Panel_Close_Left
                Friend_Option_Index_1_Panel.Top = Friend_Option_Index_1_Panel_Close_Top
                Friend_Option_Index_1_Panel.Left = Friend_Option_Index_1_Panel_Close_Left
                Friend_Option_Index_2_Panel.Top = Friend_Option_Index_2_Panel_Close_Top
                Friend_Option_Index_2_Panel.Left = Friend_Option_Index_2_Panel_Close_Left
                ' The Unused panel takes the open position. Only its button is disabled, so the
                ' other three tabs stay clickable.
                Friend_Option_Unused_Panel.Top = Folder_Option_Pannel_Open_Top
                Friend_Option_Unused_Panel.Left = Folder_Option_Pannel_Open_Left
                Friend_Option_Menu_Button.Enabled = True
                Friend_Option_Index_1_Button.Enabled = True
                Friend_Option_Index_2_Button.Enabled = True
                Friend_Option_Unused_Button.Enabled = False

                Exit Select
        End Select
        '####################################################################################################
        ' 説明：フォーム座標を取得する
        ' 機能：ウィンドウの座標を取得
        '       ptPonit_Mouseの座標を指定
        '####################################################################################################
        'ウィンドウの座標を取得
        ptPonit_Start = New Point(Me.Left, Me.Top)

        'Frindマウス座標
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_Option_HDR_Panel.Left + 50, ptPonit_Start.Y + Friend_Option_HDR_Panel.Top + Friend_Option_HDR_Panel.Height + 50)

    End Sub

    Private Sub Friend_Option_Menu_Button_Click(sender As Object, e As EventArgs) Handles Friend_Option_Menu_Button.Click
        ' The mode must be set before the call, because Friend_Option_Select_Proc reads only this
        ' shared variable, not the sender.
        Folder_Option_Pannel_Open_Mode = "Menu"
        Call Friend_Option_Select_Proc()
    End Sub

    Private Sub Friend_Option_Index_1_Button_Click(sender As Object, e As EventArgs) Handles Friend_Option_Index_1_Button.Click
        ' The string must match the "Index_1" case label exactly, or the panels stay where they
        ' are.
        Folder_Option_Pannel_Open_Mode = "Index_1"
        Call Friend_Option_Select_Proc()
    End Sub

    Private Sub Friend_Option_Index_2_Button_Click(sender As Object, e As EventArgs) Handles Friend_Option_Index_2_Button.Click
        ' The string must match the "Index_2" case label exactly.
        Folder_Option_Pannel_Open_Mode = "Index_2"
        Call Friend_Option_Select_Proc()
    End Sub

    Private Sub Friend_Option_Unused_Button_Click(sender As Object, e As EventArgs) Handles Friend_Option_Unused_Button.Click
        ' The string must match the "Unused" case label exactly.
        Folder_Option_Pannel_Open_Mode = "Unused"
        Call Friend_Option_Select_Proc()
    End Sub

    ''' <summary>
    ''' Saves first, so the registry receives the dtOption values as they stand when the button is
    ''' pressed. The status then changes to "TERM", and the form is closed and disposed.
    ''' </summary>
    Private Sub Friend_Menu_Option_Close_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_Option_Close_Button.Click

        'レジストリの書き込み
        Call Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()

        ' Once the status is no longer "OPEN", the guarded NumericUpDown handlers stop copying
        ' values. Any ValueChanged raised while the form is torn down therefore cannot change
        ' options that were just saved.
        dtOption_Form_Status = "TERM"

        'オプション画面を閉じる
        Me.Close()
        ' Close alone does not dispose a form shown with ShowDialog; the explicit Dispose releases
        ' it in that case too.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' In a radio pair, the button that becomes unchecked also raises CheckedChanged, but only the
    ''' newly checked one passes the test. So each switch writes dtOption_Select_22 once: 0 here, 1
    ''' for Knock_2.
    ''' </summary>
    Private Sub Friend_Menu_Knock_1_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Knock_1_RadioButton.CheckedChanged
        If Friend_Menu_Knock_1_RadioButton.Checked = True Then
            dtOption_Select_22 = 0
        End If
    End Sub

    Private Sub Friend_Menu_Knock_2_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Knock_2_RadioButton.CheckedChanged
        If Friend_Menu_Knock_2_RadioButton.Checked = True Then
            dtOption_Select_22 = 1
        End If
    End Sub

    ''' <summary>
    ''' dtOption_Select_03 gets 0 here and 2 from the Menu_Open button. No handler in this form
    ''' writes 1.
    ''' </summary>
    Private Sub Friend_Menu_Index_Button_Clck_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Index_Button_Clck_RadioButton.CheckedChanged
        If Friend_Menu_Index_Button_Clck_RadioButton.Checked = True Then
            dtOption_Select_03 = 0
        End If
    End Sub

    Private Sub Friend_Menu_Index_Menu_Open_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Index_Menu_Open_RadioButton.CheckedChanged
        If Friend_Menu_Index_Menu_Open_RadioButton.Checked = True Then
            dtOption_Select_03 = 2
        End If
    End Sub

    ''' <summary>
    ''' Changes that arrive while dtOption_Form_Status is anything other than "OPEN" are dropped, so
    ''' setting the control from code before that status is set leaves dtOption_Select_42 unchanged.
    ''' dtOption_Form_Value is a scratch value that every guarded handler overwrites.
    ''' </summary>
    Private Sub Friend_Menu_Open_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Open_NumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then
            ' CInt on the Decimal Value rounds half to even, so 2.5 would become 2. A control with
            ' no decimal places always gives whole numbers.
            dtOption_Form_Value = CInt(Friend_Menu_Open_NumericUpDown.Value)
            dtOption_Select_42 = dtOption_Form_Value
        End If
    End Sub

    ''' <summary>
    ''' Same guard and copy as the menu open box, but the target is dtOption_Select_39.
    ''' </summary>
    Private Sub Friend_Menu_Sub_Open_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Sub_Open_NumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then
            dtOption_Form_Value = CInt(Friend_Menu_Sub_Open_NumericUpDown.Value)
            dtOption_Select_39 = dtOption_Form_Value
        End If
    End Sub

    ''' <summary>
    ''' Same guard, copying into dtOption_Select_20.
    ''' </summary>
    Private Sub Friend_Menu_Short_Msg_OpenNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Short_Msg_OpenNumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then
            dtOption_Form_Value = CInt(Friend_Menu_Short_Msg_OpenNumericUpDown.Value)
            dtOption_Select_20 = dtOption_Form_Value
        End If
    End Sub

    ''' <summary>
    ''' dtOption_Select_23 is 0 for this button and 1 for the Msg button. It is written only when
    ''' the button becomes checked.
    ''' </summary>
    Private Sub Friend_Menu_Start_Ended_Form_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Start_Ended_Form_RadioButton.CheckedChanged
        If Friend_Menu_Start_Ended_Form_RadioButton.Checked = True Then
            dtOption_Select_23 = 0
        End If
    End Sub

    Private Sub Friend_Menu_Start_Ended_Msg_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Start_Ended_Msg_RadioButton.CheckedChanged
        If Friend_Menu_Start_Ended_Msg_RadioButton.Checked = True Then
            dtOption_Select_23 = 1
        End If
    End Sub

    ''' <summary>
    ''' The four corner buttons map to dtOption_Select_51 values 0 to 3 in the order 左上, 左下, 右上, 右下.
    ''' </summary>
    Private Sub Friend_Menu_Quite_左上_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Quite_左上_RadioButton.CheckedChanged
        If Friend_Menu_Quite_左上_RadioButton.Checked = True Then
            dtOption_Select_51 = 0
        End If
    End Sub

    Private Sub Friend_Menu_Quite_左下_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Quite_左下_RadioButton.CheckedChanged
        If Friend_Menu_Quite_左下_RadioButton.Checked = True Then
            dtOption_Select_51 = 1
        End If
    End Sub

    Private Sub Friend_Menu_Quite_右上_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Quite_右上_RadioButton.CheckedChanged
        If Friend_Menu_Quite_右上_RadioButton.Checked = True Then
            dtOption_Select_51 = 2
        End If
    End Sub

    Private Sub Friend_Menu_Quite_右下_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Menu_Quite_右下_RadioButton.CheckedChanged
        If Friend_Menu_Quite_右下_RadioButton.Checked = True Then
            dtOption_Select_51 = 3
        End If
    End Sub

    ''' <summary>
    ''' dtOption_Select_10 is 0 for Page and 1 for Group.
    ''' </summary>
    Private Sub Friend_Index_Page_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Page_RadioButton.CheckedChanged
        If Friend_Index_Page_RadioButton.Checked = True Then
            dtOption_Select_10 = 0
        End If

    End Sub

    Private Sub Friend_Index_Group_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Group_RadioButton.CheckedChanged
        If Friend_Index_Group_RadioButton.Checked = True Then
            dtOption_Select_10 = 1
        End If
    End Sub

    ''' <summary>
    ''' A check box raises CheckedChanged on both transitions, so both branches are needed to keep
    ''' dtOption_Select_11 in step: 1 when checked, 0 when not.
    ''' </summary>
    Private Sub Friend_Index_Auto_Mode_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Auto_Mode_CheckBox.CheckedChanged
        If Friend_Index_Auto_Mode_CheckBox.Checked = True Then
            dtOption_Select_11 = 1
        Else
            dtOption_Select_11 = 0
        End If
    End Sub

    ''' <summary>
    ''' Guarded by "OPEN" like the other plain NumericUpDowns, and writes dtOption_Select_40.
    ''' </summary>
    Private Sub Friend_Index_Open_Use_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Open_Use_NumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then
            dtOption_Form_Value = CInt(Friend_Index_Open_Use_NumericUpDown.Value)
            dtOption_Select_40 = dtOption_Form_Value
        End If
    End Sub

    ''' <summary>
    ''' Guarded copy into dtOption_Select_43.
    ''' </summary>
    Private Sub Friend_Index_Close_Check_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Close_Check_NumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then
            dtOption_Form_Value = CInt(Friend_Index_Close_Check_NumericUpDown.Value)
            dtOption_Select_43 = dtOption_Form_Value
        End If
    End Sub

    ''' <summary>
    ''' The three buttons give dtOption_Select_12 the values 0, 1 and 2: File_Dir, Dir_File, Path.
    ''' </summary>
    Private Sub Friend_Index_Lin_File_Dir_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Lin_File_Dir_RadioButton.CheckedChanged
        If Friend_Index_Lin_File_Dir_RadioButton.Checked = True Then
            dtOption_Select_12 = 0
        End If
    End Sub

    Private Sub Friend_Index_Lin_Dir_File_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Lin_Dir_File_RadioButton.CheckedChanged
        If Friend_Index_Lin_Dir_File_RadioButton.Checked = True Then
            dtOption_Select_12 = 1
        End If
    End Sub

    Private Sub Friend_Index_Lin_Path_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Lin_Path_RadioButton.CheckedChanged
        If Friend_Index_Lin_Path_RadioButton.Checked = True Then
            dtOption_Select_12 = 2
        End If
    End Sub

    ''' <summary>
    ''' The check flag is set before the branch and on every change, including one made while the
    ''' status is not "OPEN". It records that the box changed at all, not that the final value
    ''' differs from the start.
    ''' </summary>
    Private Sub Friend_Index_ALL_Update_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_ALL_Update_CheckBox.CheckedChanged
        dtMode_Option_Select_17_Check = 1
        If Friend_Index_ALL_Update_CheckBox.Checked = True Then
            dtOption_Select_17 = 1
        Else
            dtOption_Select_17 = 0
        End If
    End Sub

    ''' <summary>
    ''' The height buttons S, M, L and X give dtOption_Select_04 the values 0 to 3.
    ''' </summary>
    Private Sub Friend_Index_Height_S_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_S_RadioButton.CheckedChanged
        If Friend_Index_Height_S_RadioButton.Checked = True Then
            dtOption_Select_04 = 0
        End If
    End Sub

    Private Sub Friend_Index_Height_M_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_M_RadioButton.CheckedChanged
        If Friend_Index_Height_M_RadioButton.Checked = True Then
            dtOption_Select_04 = 1
        End If
    End Sub

    Private Sub Friend_Index_Height_L_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_L_RadioButton.CheckedChanged
        If Friend_Index_Height_L_RadioButton.Checked = True Then
            dtOption_Select_04 = 2
        End If
    End Sub

    Private Sub Friend_Index_Height_X_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Height_X_RadioButton.CheckedChanged
        If Friend_Index_Height_X_RadioButton.Checked = True Then
            dtOption_Select_04 = 3
        End If
    End Sub

    ''' <summary>
    ''' dtOption_Select_09 is 0 for Auto and 1 for Many. The width box below writes the separate
    ''' value dtOption_Select_08.
    ''' </summary>
    Private Sub Friend_Index_Width_Auto_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Width_Auto_RadioButton.CheckedChanged
        If Friend_Index_Width_Auto_RadioButton.Checked = True Then
            dtOption_Select_09 = 0
        End If
    End Sub

    Private Sub Friend_Index_Width_Many_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Width_Many_RadioButton.CheckedChanged
        If Friend_Index_Width_Many_RadioButton.Checked = True Then
            dtOption_Select_09 = 1
        End If
    End Sub

    ''' <summary>
    ''' Guarded copy into dtOption_Select_08.
    ''' </summary>
    Private Sub Friend_Index_Width_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Width_NumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then
            dtOption_Form_Value = CInt(Friend_Index_Width_NumericUpDown.Value)
            dtOption_Select_08 = dtOption_Form_Value
        End If
    End Sub

    Private Sub Friend_Index_Comment_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Comment_CheckBox.CheckedChanged

        ' A Select on a Boolean acts as an If/Else here. Checked gives 1, unchecked gives 0.
        Select Case Friend_Index_Comment_CheckBox.Checked
            Case True
                dtOption_Select_27 = 1
            Case False
                dtOption_Select_27 = 0
        End Select

    End Sub

    ''' <summary>
    ''' The mapping is inverted: checked stores 0 and unchecked stores 1 in dtOption_Select_28.
    ''' </summary>
    Private Sub Friend_Mente_Fuka_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Mente_Fuka_CheckBox.CheckedChanged

        Select Case Friend_Mente_Fuka_CheckBox.Checked
            Case True
                dtOption_Select_28 = 0
            Case False
                dtOption_Select_28 = 1
        End Select

    End Sub

    ''' <summary>
    ''' As with the ALL_Update box, the flag dtMode_Option_Select_24_Check is raised on every
    ''' change, before the value is written.
    ''' </summary>
    Private Sub Friend_Index_Windows_File_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Windows_File_CheckBox.CheckedChanged
        dtMode_Option_Select_24_Check = 1
        If Friend_Index_Windows_File_CheckBox.Checked = True Then
            dtOption_Select_24 = 1
        Else
            dtOption_Select_24 = 0
        End If
    End Sub

    ''' <summary>
    ''' Also inverted: checked gives dtOption_Select_29 = 0, unchecked gives 1.
    ''' </summary>
    Private Sub Friend_Option_Friend_Shortcut_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Option_Friend_Shortcut_CheckBox.CheckedChanged

        If Friend_Option_Friend_Shortcut_CheckBox.Checked = True Then
            dtOption_Select_29 = 0
        Else
            dtOption_Select_29 = 1
        End If

    End Sub

    ''' <summary>
    ''' The height comes from a grid of twelve values, picked by size and by the font mode in
    ''' dtOption_Select_25. Mode 0 uses 81 to 84, mode 1 uses 85 to 88 and mode 2 uses 89 to 92, in
    ''' S, M, L, X order. S takes the first of each group, so mode 1 gives dtOption_Select_85. The
    ''' preview panel height follows, and dtOption_Nou_Use_Index_Type becomes 0.
    ''' </summary>
    Private Sub Friend_Unused_Index_Size_S_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Size_S_RadioButton.CheckedChanged

        If Friend_Unused_Index_Size_S_RadioButton.Checked Then

            dtIndex_Not_Use.Index_Type = "S"c

            ' dtOption_Select_25 is set by the three font radio buttons further down. The font
            ' handlers in this form do not resize this preview, so a font change shows only when a
            ' size button becomes checked again.
            Select Case dtOption_Select_25
                Case 0
                    ' CShort raises OverflowException for values outside the Short range, so a
                    ' stored height above 32767 would throw here.
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_81)
                Case 1
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_85)
                Case 2
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_89)

                ' Any other mode is reset to 0 in the shared variable itself, not just for this
                ' lookup. Later lookups then see mode 0 too.
                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_81)

            End Select
            '表示処理
            Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height


            'スモール
            dtOption_Nou_Use_Index_Type = 0

        End If

    End Sub

    ''' <summary>
    ''' Same lookup as the S size, using the second value of each group: 82, 86 or 90. The type
    ''' becomes 1.
    ''' </summary>
    Private Sub Friend_Unused_Index_Size_M_RadioButtonRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Size_M_RadioButton.CheckedChanged
        If Friend_Unused_Index_Size_M_RadioButton.Checked Then

            dtIndex_Not_Use.Index_Type = "M"c

            Select Case dtOption_Select_25

                Case 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_82)
                Case 1
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_86)
                Case 2
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_90)

                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_82)
            End Select

            '表示処理
            Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height

            'ミドル
            dtOption_Nou_Use_Index_Type = 1

        End If
    End Sub

    ''' <summary>
    ''' Same lookup, using the third value of each group: 83, 87 or 91. For example, mode 2 gives
    ''' dtOption_Select_91. The type becomes 2.
    ''' </summary>
    Private Sub Friend_Unused_Index_Size_L_RadioButtonRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Size_L_RadioButton.CheckedChanged

        If Friend_Unused_Index_Size_L_RadioButton.Checked Then

            dtIndex_Not_Use.Index_Type = "L"c

            Select Case dtOption_Select_25

                Case 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_83)
                Case 1
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_87)
                Case 2
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_91)
                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_83)

            End Select
            '表示処理
            Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height

            'ラージ
            dtOption_Nou_Use_Index_Type = 2

        End If

    End Sub

    ''' <summary>
    ''' Same lookup, using the fourth value of each group: 84, 88 or 92. The type becomes 3.
    ''' </summary>
    Private Sub Friend_Unused_Index_Size_X_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Size_X_RadioButton.CheckedChanged

        If Friend_Unused_Index_Size_X_RadioButton.Checked Then
            dtIndex_Not_Use.Index_Type = "X"c

            Select Case dtOption_Select_25

                Case 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_84)
                Case 1
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_88)
                Case 2
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_92)
                Case Else
                    dtOption_Select_25 = 0
                    dtIndex_Not_Use.Index_Height = CShort(dtOption_Select_84)

            End Select
            '表示処理
            Friend_Unused_Index_Image_Panel.Height = dtIndex_Not_Use.Index_Height

            '特大
            dtOption_Nou_Use_Index_Type = 3

        End If
    End Sub

    ''' <summary>
    ''' The button width comes from the control, and the preview width adds 24 to it. A value of 100
    ''' gives Index_Button_Width 100, Index_Width 124 and a panel 124 wide. dtOption_Non_Use_Width
    ''' keeps the button width, not the panel width.
    ''' </summary>
    Private Sub Friend_Unused_Index_Size_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Size_NumericUpDown.ValueChanged
        If dtOption_Form_Status = "OPEN" Then

            dtOption_Form_Value = CInt(Friend_Unused_Index_Size_NumericUpDown.Value)

            ' A control value above 32767 makes this CShort throw before the width is stored.
            dtIndex_Not_Use.Index_Button_Width = CShort(dtOption_Form_Value)

            dtOption_Non_Use_Width = dtIndex_Not_Use.Index_Button_Width

            ' Adding the Short to the Integer 24 widens to Integer, so the sum is converted back
            ' to Short. The sum can overflow only when the button width is above 32743.
            dtIndex_Not_Use.Index_Width = CShort(dtIndex_Not_Use.Index_Button_Width + 24)

            '表示処理
            Friend_Unused_Index_Image_Panel.Width = dtIndex_Not_Use.Index_Width
        End If
    End Sub

    '090フォント
    Private Sub Friend_Index_Font_090_S_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_090_S_NumericUpDown.ValueChanged
        ' Unlike the plain option boxes, the font boxes are not guarded by "OPEN". The change flag
        ' is raised even when the value is set from code. The comparison widens the Integer to
        ' Decimal, and the value is stored only if it differs. The 090 boxes fill
        ' dtOption_Select_81 to 84 in S, M, L, X order.
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_81 <> Friend_Index_Font_090_S_NumericUpDown.Value Then
            dtOption_Select_81 = CInt(Friend_Index_Font_090_S_NumericUpDown.Value)
        End If

    End Sub

    ''' <summary>
    ''' Second value of the 090 group, read by the M size button in mode 0.
    ''' </summary>
    Private Sub Friend_Index_Font_090_M_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_090_M_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_82 <> Friend_Index_Font_090_M_NumericUpDown.Value Then
            dtOption_Select_82 = CInt(Friend_Index_Font_090_M_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Third value of the 090 group, read by the L size button in mode 0.
    ''' </summary>
    Private Sub Friend_Index_Font_090_L_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_090_L_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_83 <> Friend_Index_Font_090_L_NumericUpDown.Value Then
            dtOption_Select_83 = CInt(Friend_Index_Font_090_L_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Fourth value of the 090 group, read by the X size button in mode 0.
    ''' </summary>
    Private Sub Friend_Index_Font_090_X_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_090_X_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_84 <> Friend_Index_Font_090_X_NumericUpDown.Value Then
            dtOption_Select_84 = CInt(Friend_Index_Font_090_X_NumericUpDown.Value)
        End If
    End Sub

    '095フォント
    Private Sub Friend_Index_Font_095_S_NumericUpDownNumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_095_S_NumericUpDown.ValueChanged
        ' The 095 boxes fill dtOption_Select_85 to 88, the values the size buttons read when
        ' dtOption_Select_25 is 1.
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_85 <> Friend_Index_Font_095_S_NumericUpDown.Value Then
            dtOption_Select_85 = CInt(Friend_Index_Font_095_S_NumericUpDown.Value)
        End If

    End Sub

    ''' <summary>
    ''' Second value of the 095 group, used by the M size button in mode 1.
    ''' </summary>
    Private Sub Friend_Index_Font_095_M_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_095_M_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_86 <> Friend_Index_Font_095_M_NumericUpDown.Value Then
            dtOption_Select_86 = CInt(Friend_Index_Font_095_M_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Third value of the 095 group, used by the L size button in mode 1.
    ''' </summary>
    Private Sub Friend_Index_Font_095_L_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_095_L_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1
        If dtOption_Select_87 <> Friend_Index_Font_095_L_NumericUpDown.Value Then
            dtOption_Select_87 = CInt(Friend_Index_Font_095_L_NumericUpDown.Value)
        End If

    End Sub

    ''' <summary>
    ''' Fourth value of the 095 group, used by the X size button in mode 1.
    ''' </summary>
    Private Sub Friend_Index_Font_095_X_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_095_X_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1

        If dtOption_Select_88 <> Friend_Index_Font_095_X_NumericUpDown.Value Then
            dtOption_Select_88 = CInt(Friend_Index_Font_095_X_NumericUpDown.Value)
        End If
    End Sub

    '100フォント
    Private Sub Friend_Index_Font_100_S_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_100_S_NumericUpDown.ValueChanged
        ' The 100 boxes fill dtOption_Select_89 to 92, the values used when dtOption_Select_25 is
        ' 2.
        dtMode_Option_Select_25_Check = 1

        If dtOption_Select_89 <> Friend_Index_Font_100_S_NumericUpDown.Value Then
            dtOption_Select_89 = CInt(Friend_Index_Font_100_S_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Second value of the 100 group, used by the M size button in mode 2.
    ''' </summary>
    Private Sub Friend_Index_Font_100_M_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_100_M_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1

        If dtOption_Select_90 <> Friend_Index_Font_100_M_NumericUpDown.Value Then
            dtOption_Select_90 = CInt(Friend_Index_Font_100_M_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Third value of the 100 group, used by the L size button in mode 2.
    ''' </summary>
    Private Sub Friend_Index_Font_100_L_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_100_L_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1

        If dtOption_Select_91 <> Friend_Index_Font_100_L_NumericUpDown.Value Then
            dtOption_Select_91 = CInt(Friend_Index_Font_100_L_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' Fourth value of the 100 group, used by the X size button in mode 2.
    ''' </summary>
    Private Sub Friend_Index_Font_100_X_NumericUpDown_ValueChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_100_X_NumericUpDown.ValueChanged
        dtMode_Option_Select_25_Check = 1

        If dtOption_Select_92 <> Friend_Index_Font_100_X_NumericUpDown.Value Then
            dtOption_Select_92 = CInt(Friend_Index_Font_100_X_NumericUpDown.Value)
        End If
    End Sub

    ''' <summary>
    ''' The flag is raised on both the check and the uncheck event, so switching between two font
    ''' buttons raises it twice. The value is written only for the newly checked button.
    ''' </summary>
    Private Sub Friend_Index_Font_090_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_090_RadioButton.CheckedChanged

        dtMode_Option_Select_25_Check = 1

        If Friend_Index_Font_090_RadioButton.Checked Then

            ' The values 0, 1 and 2 from the three font buttons are the exact Case labels the size
            ' handlers use to choose a height group.
            If dtOption_Select_25 <> 0 Then
                dtOption_Select_25 = 0
            End If

        End If
    End Sub

    Private Sub Friend_Index_Font_095_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_095_RadioButton.CheckedChanged

        dtMode_Option_Select_25_Check = 1

        If Friend_Index_Font_095_RadioButton.Checked Then

            ' Mode 1 selects the 095 group (dtOption_Select_85 to 88) in the size handlers.
            If dtOption_Select_25 <> 1 Then
                dtOption_Select_25 = 1
            End If

        End If

    End Sub

    Private Sub Friend_Index_Font_100_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Index_Font_100_RadioButton.CheckedChanged

        dtMode_Option_Select_25_Check = 1

        If Friend_Index_Font_100_RadioButton.Checked Then

            ' Mode 2 selects the 100 group (dtOption_Select_89 to 92) in the size handlers.
            If dtOption_Select_25 <> 2 Then
                dtOption_Select_25 = 2
            End If

        End If

    End Sub

    ''' <summary>
    ''' 0 is the only value this form writes to dtOption_Select_49, and only when this button
    ''' becomes checked.
    ''' </summary>
    Private Sub Friend_Unused_Index_Open_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles Friend_Unused_Index_Open_RadioButton.CheckedChanged
        If Friend_Unused_Index_Open_RadioButton.Checked = True Then
            dtOption_Select_49 = 0
        End If
    End Sub

End Class
