' Prepares the maintenance form when it loads. It places itself at the position stored by the
' calling form, stays topmost, moves the mouse pointer just past its right edge and marks the
' shared table as being in "Mente" mode. All state passes through Friend_Module_Table fields, so
' call order matters: colors and an index copy come first, then Friend_Mente_Menu_Index_Set_UP
' rebuilds groups and pages and derives the current page and group ranges, and only then are
' buttons reset and the index form opened. Warnings about an empty index or a page overflow go
' through Friend_Mente_Short_Msg, and loading ends by clicking Mente_Form_Button from code.
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    '
    '
    Private Sub Folder_Mente_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        Friend_Module_Table.dtMente_Form_Height = Friend_Module_Table.dcWindows_Max_Height - 4
        '
        Top = Friend_Module_Table.dtMente_Call_Form_Top
        Left = Friend_Module_Table.dtMente_Call_Form_Left
        '
        Height = Friend_Module_Table.dtMente_Form_Height
        ' The height was set just above to dcWindows_Max_Height less 4 pixels and is stored back
        ' in the table before being applied here.
        Width = Friend_Module_Table.dtMente_Form_Width
        '
        TopMost = True
        '
        ptPonit_Start = New Point(Left, Top)
        ' The pointer lands 30 pixels right of the form and 20 below its top; e.g. Left 100, Top
        ' 50, Width 300 gives the point (430, 70).
        ptPonit_Mouse = New Point(ptPonit_Start.X + Me.Width + 30, ptPonit_Start.Y + 20)
        '
        Cursor.Position = ptPonit_Mouse
        '
        Friend_Module_Table.dtIndex_Form_Proc_Mode = "Mente"
        ' Index state starts as "Init"; Friend_Mente_Menu_Index_Set_UP switches it to "Make" only
        ' when at least one page exists.
        Friend_Module_Table.dtMente_Form_Index_Make = "Init"
        '
        Call Folder_Mente_Color_Make_Proc()
        Call Friend_Module_Index_Access.Friend_Module_Proc_Index_Copy()
        '
        Call Friend_Mente_Menu_Index_Set_UP()
        '
        Call Friend_Menu_Button_ReSet()
        '
        If Friend_Module_Table.dtMente_Page_Last_Entry > 0 Then
            ' The request code is written to the shared table before the open call that follows,
            ' and only when pages exist.
            Friend_Module_Table.dtMente_Form_Control_Reqest = "O"c
            Me.Friend_Mente_Index_Form_Open()
            '
            If Friend_Module_Table.dtPage_Make_Status = "O" Then
                ' A page-make status of "O" after opening triggers the warning that the 99-page
                ' limit is exceeded; the message is anchored level with the menu button and just
                ' past the form's right edge.
                Friend_Module_Table.dtShort_Msg_Top = Me.Top + Me.Friend_Menu_Panel.Top + Me.Mente_Menu_Button.Top
                Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
                '
                Friend_Module_Table.dtShort_Msg_Width = 450
                Friend_Module_Table.dtShort_Msg = "*W インデックスのページ管理" + vbNewLine + "インデックスのページ管理が制限オーバ「99ページ」です。"
                Call Me.Friend_Mente_Short_Msg()
            End If
            '
        Else
            ' No pages were built, so a narrower 350-pixel warning reports that no valid index is
            ' registered, anchored the same way.
            Friend_Module_Table.dtShort_Msg_Top = Me.Top + Me.Friend_Menu_Panel.Top + Me.Mente_Menu_Button.Top
            Friend_Module_Table.dtShort_Msg_Left = Me.Left + Me.Width
            '
            Friend_Module_Table.dtShort_Msg_Width = 350
            Friend_Module_Table.dtShort_Msg = "*W インデックスの表示" + vbNewLine + "有効なインデックスが登録されてません。"
            Call Me.Friend_Mente_Short_Msg()
            '
        End If
        '
        If Friend_Module_Table.dcProgram_Memory_Mode = 1 Then
            ' Initialization is written to the log only when memory mode is 1.
            Friend_Module_Table.dcLog_Data = "Mente Initilaize Ended   "
            Call Friend_Module_log.Friend_Module_Log_Sub_Memory_Data()
        End If
        '
        Call Mente_Form_Button.PerformClick()
        '
        TopMost = True
        '

    End Sub
    '
    Private Sub Friend_Mente_Short_Msg()
        ' The caller tag is set before the message form's control routine runs, and TopMost is set
        ' again afterwards so this form stays above other windows.
        Friend_Module_Table.dtShort_Msg_Call_Proc = "Mente"
        Friend_Short_Msg_Form.Friend_Short_Msg_Control()
        TopMost = True
        '
    End Sub
    ''' <summary>
    ''' Public so code outside this form can put it back on top.
    ''' </summary>
    Public Sub Friend_Mente_TopMost_Proc()
        TopMost = True
        '
    End Sub
    Private Sub Friend_Mente_Menu_Index_Set_UP()
        ' Groups are built before pages; dtPage_Last_Entry, read next, is the page count left in
        ' the shared table by these calls.
        Call Friend_Module_Index_Page.Friend_Module_Index_Group()
        Call Friend_Module_Index_Page.Friend_Module_Index_Page()
        '
        Friend_Module_Table.dtMente_Page_Last_Entry = Friend_Module_Table.dtPage_Last_Entry
        '
        If Friend_Module_Table.dtMente_Page_Last_Entry > 0 Then
            Friend_Module_Table.dtMente_Form_Index_Make = "Make"
            '
            If Friend_Module_Table.dtMente_Page_Proc_Entry = 0 Then
                ' The current page is clamped into 1..last: 0 becomes 1, and with 5 pages a stored
                ' 7 becomes 5.
                Friend_Module_Table.dtMente_Page_Proc_Entry = 1
            Else
                If Friend_Module_Table.dtMente_Page_Proc_Entry > Friend_Module_Table.dtPage_Last_Entry Then
                    Friend_Module_Table.dtMente_Page_Proc_Entry = Friend_Module_Table.dtPage_Last_Entry
                End If
            End If
            '
            Friend_Module_Table.dtMente_Page_Last_Entry = Friend_Module_Table.dtPage_Last_Entry
            Friend_Module_Table.dtMente_Page_Max_Entry = Friend_Module_Table.dtPage_Max_Entry
            '
            Friend_Module_Table.dtMente_Index_Last_Entry = Friend_Module_Table.dtIndex_Last_Entry
            ' Page, index and group numbers are 1-based, hence the minus one on each subscript;
            ' the start index of the current page also decides the current group.
            Friend_Module_Table.dtMente_Index_Start_Entry = Friend_Module_Table.dtPage(Friend_Module_Table.dtMente_Page_Proc_Entry - 1).Start_Entry
            Friend_Module_Table.dtMente_Index_Ended_Entry = Friend_Module_Table.dtPage(Friend_Module_Table.dtMente_Page_Proc_Entry - 1).Ended_Entry
            Friend_Module_Table.dtMente_Index_Make_Entry = Friend_Module_Table.dtPage(Friend_Module_Table.dtMente_Page_Proc_Entry - 1).Use_Entry
            '
            Friend_Module_Table.dtMente_Group_Proc_Entry = Friend_Module_Table.dtIndex(Friend_Module_Table.dtMente_Index_Start_Entry - 1).Group
            '
            Friend_Module_Table.dtMente_Group_Index_Start_Entry = Friend_Module_Table.dtGroup(Friend_Module_Table.dtMente_Group_Proc_Entry - 1).Index_Start_Entry
            ' The group's start, end and used index entries come from the group found through the
            ' page's first index.
            Friend_Module_Table.dtMente_Group_Index_Ended_Entry = Friend_Module_Table.dtGroup(Friend_Module_Table.dtMente_Group_Proc_Entry - 1).Index_Ended_Entry
            Friend_Module_Table.dtMente_Group_Index_Make_Entry = Friend_Module_Table.dtGroup(Friend_Module_Table.dtMente_Group_Proc_Entry - 1).Index_Use_Entry
            '
            Friend_Module_Table.dtMente_Group_Index_Proc_Entry = Friend_Module_Table.dtIndex(Friend_Module_Table.dtMente_Index_Start_Entry - 1).Group_Entry
            '
            Friend_Module_Table.dtMente_Group_Last_Entry = Friend_Module_Table.dtGroup_Last_Entry
            Friend_Module_Table.dtMente_Group_Max_Entry = Friend_Module_Table.dtGroup_Max_Entry
            '
        Else
            '
            Friend_Module_Table.dtMente_Form_Index_Make = "Init"
            '
            Friend_Module_Table.dtMente_Page_Proc_Entry = 0
            ' With no pages, every current-position field is zeroed while the max entries still
            ' come from the shared table, so the caption shows 0/0 values.
            Friend_Module_Table.dtMente_Page_Last_Entry = 0
            Friend_Module_Table.dtMente_Page_Max_Entry = Friend_Module_Table.dtPage_Max_Entry
            '
            Friend_Module_Table.dtMente_Index_Last_Entry = 0
            Friend_Module_Table.dtMente_Index_Start_Entry = 0
            Friend_Module_Table.dtMente_Index_Ended_Entry = 0
            Friend_Module_Table.dtMente_Index_Make_Entry = 0
            '
            Friend_Module_Table.dtMente_Group_Proc_Entry = 0
            Friend_Module_Table.dtMente_Group_Index_Proc_Entry = 0
            '
            Friend_Module_Table.dtMente_Group_Index_Start_Entry = 0
            Friend_Module_Table.dtMente_Group_Index_Ended_Entry = 0
            Friend_Module_Table.dtMente_Group_Index_Make_Entry = 0
            '
            Friend_Module_Table.dtMente_Group_Last_Entry = 0
            Friend_Module_Table.dtMente_Group_Max_Entry = Friend_Module_Table.dtGroup_Max_Entry
            '
        End If
        '
        Select Case Friend_Module_Table.dtOption_Select_10
            ' dtOption_Select_10 picks the caption; any value other than 0 or 1 leaves the button
            ' text unchanged.
            Case 0
                ' Three lines: page number/page count and start index/index count; e.g. page 2 of
                ' 5 starting at index 21 of 40 gives Page, 2/5, 21/40.
                Mente_Form_Button.Text = "Page" + vbNewLine +
                                       CStr(Friend_Module_Table.dtMente_Page_Proc_Entry) + "/" + CStr(Friend_Module_Table.dtMente_Page_Last_Entry) + vbNewLine +
                                       CStr(Friend_Module_Table.dtMente_Index_Start_Entry) + "/" + CStr(Friend_Module_Table.dtMente_Index_Last_Entry)
            Case 1
                ' Shows group number/group count and the start index's position within its
                ' group/used entries in that group.
                Mente_Form_Button.Text = "Group" + vbNewLine +
                                        CStr(Friend_Module_Table.dtMente_Group_Proc_Entry) + "/" + CStr(Friend_Module_Table.dtMente_Group_Last_Entry) + vbNewLine +
                                        CStr(Friend_Module_Table.dtMente_Group_Index_Proc_Entry) + "/" + CStr(Friend_Module_Table.dtMente_Group_Index_Make_Entry)
        End Select
        '
    End Sub

End Class
