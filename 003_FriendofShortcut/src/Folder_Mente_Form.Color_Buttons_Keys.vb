' Applies the option colors to the maintenance form, switches its menu buttons on or off depending
' on whether the current page has entries, and maps Alt-key shortcuts onto those buttons. Most
' shortcuts call PerformClick on the matching button, so the buttons' own handlers do the work. A
' keyboard index-selection mode sits on top of this: dtMente_Form_Key_Proc_Mode holds "NO" or
' "YES". While it is "YES", dtMente_Form_Key_Index_Entry (1-based index) and
' dtMente_Form_Key_Botton_Entry (row on the page) move in step between dtMente_Index_Start_Entry
' and dtMente_Index_Ended_Entry. Each highlight change calls Mente_Menu_Index_Key_Mode_Select_Proc
' with dtMente_Form_Key_Mode "R" on the old row and then "S" on the new one, and the result is
' reported through Friend_Mente_Short_Msg.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

#Region "Color"

    '---------------------------
    'Color Folder/Mente Set
    '---------------------------
    Private Sub Folder_Mente_Color_Make_Proc()

        ' ForeColor and BackColor on the form are ambient properties, so any child control not
        ' given its own color below takes these values.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        '--------------------
        'Friend_Menu_Button
        '--------------------
        Mente_Form_Button.BackColor = dtOption_Color_Menu_Button
        ' Every menu button gets its background and its font color from the same two option
        ' values; a button added to the form needs both assignments here, or it keeps its designer
        ' colors.
        Mente_Form_Button.ForeColor = dtOption_Color_Menu_Button_Font
        ' The container panel and its nine numbered sub-panels are painted with the form color so
        ' they blend into the form background instead of standing out as blocks.
        Friend_Menu_Panel.BackColor = dtOption_Color_Form_Color

        Friend_Menu_Panel_000.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_001.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_002.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_003.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_004.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_005.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_006.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_007.BackColor = dtOption_Color_Form_Color
        Friend_Menu_Panel_008.BackColor = dtOption_Color_Form_Color

        ' The header panel also uses the form color, matching the menu panels above.
        Friend_HDR_Panel.BackColor = dtOption_Color_Form_Color

        Mente_Menu_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Menu_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Page_UP_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Page_UP_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Page_DOWN_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Page_DOWN_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Delete_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Delete_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_UNDO_Button.BackColor = dtOption_Color_Menu_Button
        Mente_UNDO_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_DROP_Button.BackColor = dtOption_Color_Menu_Button
        Mente_DROP_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Line_UP_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Line_UP_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Mente_Line_DOWN_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Line_DOWN_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_ReSet_Button.BackColor = dtOption_Color_Menu_Button
        Mente_ReSet_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Panel_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Panel_Button.ForeColor = dtOption_Color_Menu_Button_Font

        ' Buttons with Japanese names are styled the same way as the others; they are the anchor
        ' and the index add/remove buttons that the Alt+C, Alt+L and Alt+N shortcuts below click.
        Mente_アンカー_Button.BackColor = dtOption_Color_Menu_Button
        Mente_アンカー_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Index_削除_未使用_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Index_削除_未使用_Button.ForeColor = dtOption_Color_Menu_Button_Font

        Mente_Index_未使用_追加_Button.BackColor = dtOption_Color_Menu_Button
        Mente_Index_未使用_追加_Button.ForeColor = dtOption_Color_Menu_Button_Font

        '-------------------------
        'Mente_Form_Button
        'Mente_Panel_Button 初期
        '-------------------------
        Mente_Form_Button.TabStop = False
        ' The hide/show button caption ("非表示") and dtMente_Form_Panel_Mode "O" are set together
        ' here, so the caption and the mode flag agree when the form is first colored.
        Mente_Panel_Button.Text = "非表示"
        dtMente_Form_Panel_Mode = "O"


    End Sub


#End Region

#Region "Button Enable Check Disable"
    ''' <summary>
    ''' Sets every menu button's Enabled state from two values: whether dtMente_Page_Last_Entry is
    ''' above zero, and whether dcProgram_Index_Proc_Mode is "Mast". Because the Alt shortcuts go
    ''' through PerformClick on these same buttons, this method also decides which shortcuts have an
    ''' effect.
    ''' </summary>
    Private Sub Friend_Menu_Button_ReSet()

        If (dtMente_Page_Last_Entry > 0) Then
            Mente_Menu_Button.Enabled = True                    '▶インデックスのページ切り替えメニュー表示

            Mente_Page_UP_Button.Enabled = True
            Mente_Page_DOWN_Button.Enabled = True
            Mente_Delete_Button.Enabled = True
            Mente_UNDO_Button.Enabled = True

            ' The drop button and the add-unused button are enabled only in "Mast" mode; in any
            ' other mode they stay disabled even when the page has entries.
            Select Case (dcProgram_Index_Proc_Mode)
                Case "Mast"                                           'ニーモニックマスター
                    Mente_DROP_Button.Enabled = True
                    Mente_Index_未使用_追加_Button.Enabled = True
                Case Else
                    Mente_DROP_Button.Enabled = False
                    Mente_Index_未使用_追加_Button.Enabled = False
            End Select

            Mente_Line_UP_Button.Enabled = True
            Mente_Line_DOWN_Button.Enabled = True

            Mente_ReSet_Button.Enabled = True
            Mente_Panel_Button.Enabled = True
            Mente_アンカー_Button.Enabled = True
            Mente_Index_削除_未使用_Button.Enabled = True


        Else                                                'ページが空の場合
            ' On an empty page (last entry 0 or below) only the menu button and the drop button
            ' stay enabled. The drop button is enabled regardless of dcProgram_Index_Proc_Mode,
            ' while add-unused is disabled even in "Mast" mode.
            Mente_Menu_Button.Enabled = True

            Mente_Page_UP_Button.Enabled = False
            Mente_Page_DOWN_Button.Enabled = False
            Mente_Delete_Button.Enabled = False
            Mente_UNDO_Button.Enabled = False
            Mente_DROP_Button.Enabled = True
            Mente_Line_UP_Button.Enabled = False
            Mente_Line_DOWN_Button.Enabled = False

            Mente_ReSet_Button.Enabled = False
            Mente_Panel_Button.Enabled = False
            Mente_アンカー_Button.Enabled = False
            Mente_Index_削除_未使用_Button.Enabled = False
            Mente_Index_未使用_追加_Button.Enabled = False
        End If
    End Sub
#End Region

#Region "Key Proc"

    '--------------------------------
    'このフォーム上でのキー処理
    '--------------------------------
    Private Sub Folder_Mente_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Comparison binds tighter than And, so each case value is the key code masked by the
        ' Boolean Alt test. That test is -1 when Alt is held and 0 otherwise, so a case matches
        ' its key only while Alt is down.
        Select Case (e.KeyCode)
            Case Keys.D1 And e.Alt = True                               'Friend_Menu_Button Click
                Mente_Menu_Button.PerformClick()

            Case Keys.D3 And e.Alt = True                               'Friend_Menu_Button Click
                ' Enabled is checked before the shared up-mode flag is written, so a press on a
                ' disabled button leaves dtMente_Form_Index_UP_Mode unchanged; "N" selects the
                ' normal page move.
                If (Mente_Page_UP_Button.Enabled = True) Then
                    dtMente_Form_Index_UP_Mode = "N"
                    Mente_Page_UP_Button.PerformClick()                   'Line_Mode=N 通常
                End If

            Case Keys.D4 And e.Alt = True                               'Friend_Menu_Button Click
                If (Mente_Page_DOWN_Button.Enabled = True) Then
                    dtMente_Form_Index_DOWN_Mode = "N"
                    Mente_Page_DOWN_Button.PerformClick()                 'Line_Mode=N 通常
                End If

            Case Keys.PageUp And e.Alt = True                           'Friend_Menu_Button Click
                ' With stExtended_Mode_Page_Up_Down at 0, Alt+PageUp behaves like Alt+3 in normal
                ' mode "N". Any other value sends mode "F", which the inline comment describes as
                ' a three-line move.
                Select Case (stExtended_Mode_Page_Up_Down)
                    Case 0
                        dtMente_Form_Index_UP_Mode = "N"
                        Mente_Page_UP_Button.PerformClick()                   'Line_Mode=N 通常
                    Case Else                                       '3行移動
                        If (Mente_Page_UP_Button.Enabled = True) Then
                            dtMente_Form_Index_UP_Mode = "F"
                            Mente_Page_UP_Button.PerformClick()

                        End If
                End Select

            Case Keys.PageDown And e.Alt = True                         'Friend_Menu_Button Click
                ' Mirrors Alt+PageUp for the down direction, using dtMente_Form_Index_DOWN_Mode
                ' instead.
                Select Case (stExtended_Mode_Page_Up_Down)
                    Case 0
                        dtMente_Form_Index_DOWN_Mode = "N"
                        Mente_Page_DOWN_Button.PerformClick()                 'Line_Mode=N 通常
                    Case Else                                       '3行移動
                        If (Mente_Page_DOWN_Button.Enabled = True) Then
                            dtMente_Form_Index_DOWN_Mode = "F"
                            Mente_Page_DOWN_Button.PerformClick()
                        End If
                End Select

            Case Keys.I And e.Alt = True                                'Index Key Mode
                Select Case (stExtended_Mode_Index_Select)
                    Case 0                                      '0 Mode No
                    Case Else
                        Select Case (dtMente_Form_Key_Proc_Mode)    'Key Proc Status
                            Case "NO"
                                Mente_Menu_Key_Mode_Start()
                            Case "YES"
                                Mente_Menu_Key_Mode_Ended()
                        End Select
                End Select

            ' While the mode is "NO", the first Alt+Up only starts the mode on the page's first
            ' row; later presses move the highlight up one row.
            Case Keys.Up And e.Alt = True                               'Index Key Mode Select UP
                Select Case (stExtended_Mode_Index_Select)
                    Case 0                                      '0 Mode No
                    Case Else                                   '1 Mode Yes
                        Select Case (dtMente_Form_Key_Proc_Mode)    'Key Proc Status
                            Case "NO"
                                Mente_Menu_Key_Mode_Start()
                            Case "YES"
                                Mente_Menu_Index_Key_Mode_Select_Up()
                        End Select
                End Select

            ' Same two-stage behaviour as Alt+Up: the first press starts the mode, and later
            ' presses move the highlight down.
            Case Keys.Down And e.Alt = True                             'Index Key Mode Select Down
                Select Case (stExtended_Mode_Index_Select)
                    Case 0                                      '0 Mode No
                    Case Else
                        Select Case (dtMente_Form_Key_Proc_Mode)    'Key Proc Status
                            Case "NO"
                                Mente_Menu_Key_Mode_Start()
                            Case "YES"
                                Mente_Menu_Index_Key_Mode_Select_Down()
                        End Select
                End Select

            ' Alt+Right toggles the check mark of the highlighted index only while the mode is
            ' "YES"; when it is "NO", the state is simply left as "NO".
            Case Keys.Right And e.Alt = True                                'Index Key Mode Select P/UP
                Select Case (stExtended_Mode_Index_Select)
                    Case 0                                      '0 Mode No
                    Case Else
                        Select Case (dtMente_Form_Key_Proc_Mode)    'Key Proc Status
                            Case "NO"
                                dtMente_Form_Key_Proc_Mode = "NO"
                            Case "YES"
                                Mente_Menu_Index_Key_Mode_Enter()
                        End Select
                End Select


            ' Alt+Left ends the selection mode and clears the highlight; it has no effect while
            ' the mode is "NO".
            Case Keys.Left And e.Alt = True                             'Index Key Mode End
                Select Case (stExtended_Mode_Index_Select)
                    Case 0                                      '0 Mode No
                    Case Else
                        Select Case (dtMente_Form_Key_Proc_Mode)    'Key Proc Status
                            Case "NO"
                                dtMente_Form_Key_Proc_Mode = "NO"
                            Case "YES"
                                Mente_Menu_Key_Mode_Ended()
                        End Select
                End Select

            Case Keys.Enter And e.Alt = True                            'Index Page set
            Case Keys.D And e.Alt = True                                'Mente_Delete_Button
                Mente_Delete_Button.PerformClick()

            Case Keys.U And e.Alt = True                                'Mente_UNDO_Button
                Mente_UNDO_Button.PerformClick()

            ' The drop shortcut goes through the button, so it obeys the Enabled rules set in
            ' Friend_Menu_Button_ReSet, including the "Mast"-only rule on non-empty pages.
            Case Keys.A And e.Alt = True                                '▶ドロップセット(マスターのみ)
                Mente_DROP_Button.PerformClick()

            Case Keys.B And e.Alt = True                                '一行上
                Mente_Line_UP_Button.PerformClick()

            Case Keys.F And e.Alt = True                                '一行下
                Mente_Line_DOWN_Button.PerformClick()

            Case Keys.C And e.Alt = True                                '▶アンカー解除
                Mente_アンカー_Button.PerformClick()

            Case Keys.L And e.Alt = True                                '(Friend Select) リストから削除 Index未使用 
                Mente_Index_削除_未使用_Button.PerformClick()

            Case Keys.N And e.Alt = True                                '(Master Select) リストへ追加 Index 使用中
                Mente_Index_未使用_追加_Button.PerformClick()

            Case Keys.S And e.Alt = True                                'All_Check Index do/un Check         ○→リスト確認
                Mente_All_Check_Button.PerformClick()

            Case Keys.R And e.Alt = True                                '▶リセット
                Mente_ReSet_Button.PerformClick()

            Case Keys.M And e.Alt = True                                '▶メニューリセット
                Mente_Menu_Re_Set_Button.PerformClick()

            ' Alt+T calls the end routine directly instead of clicking a button, so it runs no
            ' matter which buttons are enabled.
            Case Keys.T And e.Alt = True                                '終了
                Mente_Menu_Button_Click_Proc_End()

            Case Keys.W And e.Alt = True                                '▶フォルダ/メンテ隠し
                Mente_Panel_Button.PerformClick()

        End Select

    End Sub

#End Region

#Region "Index Key Select Mode"


    ''' <summary>
    ''' Turns on keyboard index selection at the first row of the current page and highlights that
    ''' row. It also toggles: if the state is already anything other than "NO", it is set to "NO"
    ''' and the method returns without redrawing.
    ''' </summary>
    Private Sub Mente_Menu_Key_Mode_Start()

        ' With no entries on the page there is nothing to highlight, so a warning is shown beside
        ' the form and the mode state stays unchanged.
        If (dtMente_Page_Last_Entry <= 0) Then
            dtShort_Msg_Top = Mente_Form_Button.Top
            ' Left is the form's right edge (Left + Width), so the message appears just outside
            ' the form; this message is 350 wide because its text is longer than the others, which
            ' use 300.
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 350
            dtShort_Msg = "*W インデックスのショートカットモード" & vbCrLf _
                        & "有効なインデックスが登録されてません。"
            Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理
            Exit Sub
        End If

        If (dtMente_Form_Key_Proc_Mode = "NO") Then
            dtMente_Form_Key_Proc_Mode = "YES"
        Else
            dtMente_Form_Key_Proc_Mode = "NO"                   'Stop KEY
            Exit Sub
        End If

        ' Row 1 of the page corresponds to dtMente_Index_Start_Entry. For example, with a start
        ' entry of 21 the highlight begins on index 21, button row 1.
        dtMente_Form_Key_Botton_Entry = 1
        dtMente_Form_Key_Index_Entry = dtMente_Index_Start_Entry

        ' The main/sub key-mode flags and dtMente_Form_Key_Mode "S" are all assigned before
        ' Mente_Menu_Index_Key_Mode_Select_Proc runs, because that call reads these shared values
        ' to draw the highlight.
        dfMente_Form_Key_Mode_Main = "S"
        dfMente_Form_Key_Mode_Sub = "C"

        dtMente_Form_Key_Mode = "S"
        Call Mente_Menu_Index_Key_Mode_Select_Proc()


        dtShort_Msg_Top = Mente_Form_Button.Top
        dtShort_Msg_Left = Me.Left + Me.Width
        dtShort_Msg_Width = 300
        ' The message reports the page number and the starting index, for example "3 - 21", taken
        ' from dtMente_Page_Proc_Entry and the index just set.
        dtShort_Msg = "*I インデックスのショートカットモード" & vbCrLf _
                    & "" & dtMente_Page_Proc_Entry & " - " & dtMente_Form_Key_Index_Entry & " から開始します。"
        Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理


    End Sub

    ''' <summary>
    ''' Moves the highlight up one row; it does nothing unless the mode is "YES".
    ''' </summary>
    Private Sub Mente_Menu_Index_Key_Mode_Select_Up()                   '一行上へ
        If (dtMente_Form_Key_Proc_Mode = "YES") Then

            '上の限界チェック
            If (dtMente_Form_Key_Index_Entry <= dtMente_Index_Start_Entry) Then
                ' When the highlight is already at or above the page's first index, a notice is
                ' shown and nothing moves.
                dtShort_Msg_Top = Mente_Form_Button.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*I インデックスの選択モード" & vbCrLf _
                            & "" & dtMente_Page_Proc_Entry & " - " & dtMente_Form_Key_Index_Entry & " ページの先頭インデックスを選択してます。"
                Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理
                Exit Sub
            End If
            '戻しをサブ
            dtMente_Form_Key_Mode = "R"
            ' The "R" pass on the current row must run before the counters change; otherwise the
            ' old row would keep its highlight.
            Call Mente_Menu_Index_Key_Mode_Select_Proc()

            ' Both counters move together, so the row number and the absolute index stay aligned.
            ' For example, index 23 on row 3 becomes index 22 on row 2 when the start entry is 21.
            dtMente_Form_Key_Botton_Entry = dtMente_Form_Key_Botton_Entry - 1         'Index -1
            dtMente_Form_Key_Index_Entry = dtMente_Form_Key_Index_Entry - 1

            'セット
            dtMente_Form_Key_Mode = "S"
            Call Mente_Menu_Index_Key_Mode_Select_Proc()
            ' TopMost is set after the redraw so the form stays in front during keyboard
            ' selection.
            Me.TopMost = True

        End If

    End Sub


    ''' <summary>
    ''' Moves the highlight down one row; dtMente_Index_Ended_Entry is the inclusive last index
    ''' allowed.
    ''' </summary>
    Private Sub Mente_Menu_Index_Key_Mode_Select_Down()                 '一行下へ
        If (dtMente_Form_Key_Proc_Mode = "YES") Then
            '下の限界チェック
            If (dtMente_Form_Key_Index_Entry >= dtMente_Index_Ended_Entry) Then
                ' This notice is placed at the menu button's height, taken as the panel's Top plus
                ' the button's Top, instead of at Mente_Form_Button.Top as the start and up
                ' messages are.
                dtShort_Msg_Top = Friend_Menu_Panel.Top + Mente_Menu_Button.Top
                dtShort_Msg_Left = Me.Left + Me.Width
                dtShort_Msg_Width = 300
                dtShort_Msg = "*I インデックスの選択モード" & vbCrLf _
                            & "" & dtMente_Page_Proc_Entry & " - " & dtMente_Form_Key_Index_Entry & " ページの最終インデックスを選択してます。"
                Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理
                Exit Sub
            End If
            '戻しをサブ
            dtMente_Form_Key_Mode = "R"
            Call Mente_Menu_Index_Key_Mode_Select_Proc()

            ' The counters step forward together. For example, index 22 on row 2 becomes index 23
            ' on row 3.
            dtMente_Form_Key_Botton_Entry = dtMente_Form_Key_Botton_Entry + 1         'Index +1
            dtMente_Form_Key_Index_Entry = dtMente_Form_Key_Index_Entry + 1
            'セット
            dtMente_Form_Key_Mode = "S"
            Call Mente_Menu_Index_Key_Mode_Select_Proc()
            Me.TopMost = True
        End If
    End Sub


    ''' <summary>
    ''' Toggles the check mark of the highlighted index between "C" and a blank, redraws that row,
    ''' and reports the new state.
    ''' </summary>
    Private Sub Mente_Menu_Index_Key_Mode_Enter()
        If (dtMente_Form_Key_Proc_Mode = "YES") Then

            ' dtIndex is zero-based while dtMente_Form_Key_Index_Entry is 1-based, so index 13 is
            ' stored in dtIndex(12).
            If (dtIndex(dtMente_Form_Key_Index_Entry - 1).Check = "C") Then
                dtIndex(dtMente_Form_Key_Index_Entry - 1).Check = " "          '解除
            Else
                dtIndex(dtMente_Form_Key_Index_Entry - 1).Check = "C"          'Checked
            End If

            '戻しをサブ
            dtMente_Form_Key_Mode = "R"
            ' Running "R" and then "S" on the same row redraws it with the new check state while
            ' keeping the highlight on it.
            Call Mente_Menu_Index_Key_Mode_Select_Proc()

            'セット
            dtMente_Form_Key_Mode = "S"
            Call Mente_Menu_Index_Key_Mode_Select_Proc()

            ' The message is chosen by reading the check value back after the toggle, so it always
            ' describes the state that was just set.
            Select Case (dtIndex(dtMente_Form_Key_Index_Entry - 1).Check)
                Case "C"
                    dtShort_Msg_Top = Friend_Menu_Panel.Top + Mente_Menu_Button.Top
                    dtShort_Msg_Left = Me.Left + Me.Width
                    dtShort_Msg_Width = 300
                    dtShort_Msg = "*I インデックスの選択モード" & vbCrLf _
                                & "" & dtMente_Page_Proc_Entry & " - " & dtMente_Form_Key_Index_Entry & " インデックスを選択しました。"
                    Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理
                Case Else
                    dtShort_Msg_Top = Friend_Menu_Panel.Top + Mente_Menu_Button.Top
                    dtShort_Msg_Left = Me.Left + Me.Width
                    dtShort_Msg_Width = 300
                    dtShort_Msg = "*I インデックスの選択モード" & vbCrLf _
                                & "" & dtMente_Page_Proc_Entry & " - " & dtMente_Form_Key_Index_Entry & " インデックスの選択を解除しました。"
                    Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理
            End Select

        End If
    End Sub


    ''' <summary>
    ''' Clears the highlight with an "R" pass while the state is still "YES", then sets the state to
    ''' "NO" and confirms the change with a message.
    ''' </summary>
    Private Sub Mente_Menu_Key_Mode_Ended()
        If (dtMente_Form_Key_Proc_Mode = "YES") Then

            '戻しをサブ
            dtMente_Form_Key_Mode = "R"
            Call Mente_Menu_Index_Key_Mode_Select_Proc()

            dtMente_Form_Key_Proc_Mode = "NO"                   'Stop KEY

            dtShort_Msg_Top = Friend_Menu_Panel.Top + Mente_Menu_Button.Top
            dtShort_Msg_Left = Me.Left + Me.Width
            dtShort_Msg_Width = 300
            dtShort_Msg = "*I インデックスの選択モードを終了しました。"
            Call Friend_Mente_Short_Msg()                             '(Friend) ショート・メッセージ処理

            dtMente_Form_Key_Proc_Mode = "NO"                   'Stop KEY
        End If
    End Sub

    ''' <summary>
    ''' Brings the selection mode in line after a page change. If the new page is empty, the mode is
    ''' forced to "NO". If the mode is on, the highlight moves to the new page's first row using the
    ''' same reset steps as Mente_Menu_Key_Mode_Start.
    ''' </summary>
    Private Sub Mente_Menu_Key_Mode_Page_Chang()
        If (dtMente_Page_Last_Entry <= 0) Then
            dtMente_Form_Key_Proc_Mode = "NO"
            Exit Sub
        End If


        ' No "R" pass runs here before resetting the counters, and when the mode is "NO" nothing
        ' is drawn at all.
        If (dtMente_Form_Key_Proc_Mode = "YES") Then        'ONしているモードの場合
            dtMente_Form_Key_Botton_Entry = 1
            dtMente_Form_Key_Index_Entry = dtMente_Index_Start_Entry

            dfMente_Form_Key_Mode_Main = "S"
            dfMente_Form_Key_Mode_Sub = "C"

            dtMente_Form_Key_Mode = "S"
            Call Mente_Menu_Index_Key_Mode_Select_Proc()
        End If
    End Sub

#End Region


End Class
