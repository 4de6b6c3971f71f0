''' <summary>
''' Shows a borderless debug window that stays on top and dumps the program's shared tables and
''' settings into Friend_Debag_ListBox as text. The Index button walks the page, group, master
''' index, history, window and process arrays in that order and turns each entry into fixed-format
''' lines. The Registry button appends version, option, user, directory and screen-size values.
''' Dragging on the form or on Friend_Debag_モード_Button moves the window: MouseDown records the grab
''' point, and MouseMove uses it to shift the form, then pulls the position back inside
''' dcWindows_Max_Height and dcWindows_Max_Width. All data comes from variables declared outside
''' this class, and the handlers also write to several of them.
''' </summary>
Public Class Friend_Debag_Form

    Private Sub Friend_Debag_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '       コントロール関係のイニシャル
        Me.BackColor = dtOption_Color_Form_Color    '   フォームの色
        Me.ForeColor = dtOption_Color_Form_Font     '   フォントの色
        ' With no border there is no title bar to drag, so the MouseDown and MouseMove handlers
        ' below move the form themselves.
        Me.FormBorderStyle = FormBorderStyle.None   '   境界線をなしに設定
        Friend_Debag_Label.Text = "「移動」をクリックして移動するとフォームが移動します。"
        ' TopMost keeps the debug window above ordinary windows while it is open.
        Me.TopMost = True
        ' The window opens with an empty list, and nothing appears until the Index or Registry
        ' button is pressed.
        Friend_Debag_ListBox.Items.Clear()
        ' Sets the shared flag dtControl_Dbbag_Form to the character "O" on every load; this class
        ' never reads it back.
        dtControl_Dbbag_Form = "O"c

    End Sub

    ''' <summary>
    ''' Handles both the button and the form surface, so a drag can start on either one. e.X and e.Y
    ''' are relative to the control that raised the event, and the matching MouseMove handler gets
    ''' coordinates from that same control, so the saved point and later moves share one origin.
    ''' </summary>
    Private Sub Friend_Debag_モード_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles Friend_Debag_モード_Button.MouseDown, Me.MouseDown

        ' Masking with And tests only the left-button bit, so the check still passes when another
        ' button is held at the same time.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            ' Stores the grab offset in the shared dtProgram_Point, which MouseMove reads on every
            ' step, so it must be set before a drag can move the form correctly.
            dtProgram_Point = New Point(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every mouse move but only acts while the left button is down, that is, during a drag
    ''' begun in the MouseDown handler above.
    ''' </summary>
    Private Sub Friend_Debag_モード_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles Friend_Debag_モード_Button.MouseMove, Me.MouseMove

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then

            ' The form moves by the distance between the cursor and the grab point. Because the
            ' form follows the cursor, the cursor stays near that point in client coordinates, so
            ' each event adds only the latest step: a grab at (10, 5) and a cursor now at (25, 8)
            ' give Left +15 and Top +3.
            Me.Left = Me.Left + (e.X - dtProgram_Point.X) '   位置調整
            Me.Top = Me.Top + (e.Y - dtProgram_Point.Y) '   位置調整
            ' Once the top edge comes within 48 pixels of dcWindows_Max_Height, the form is placed
            ' so its bottom edge sits on that limit. With limit 1040, Height 200 and Top 995, 995
            ' >= 992, so Top becomes 840. There is no lower bound, so Top and Left can go
            ' negative.
            If dcWindows_Max_Height - 48 <= Me.Top Then
                Me.Top = dcWindows_Max_Height - Me.Height
            End If
            ' The right edge follows the same rule without a margin. With dcWindows_Max_Width
            ' 1920, Width 300 and Left 1700, the right edge at 2000 reaches the limit, so Left
            ' becomes 1620.
            If dcWindows_Max_Width <= Me.Left + Me.Width Then
                Me.Left = dcWindows_Max_Width - Me.Width
            End If

        End If
    End Sub

    Private Sub Friend_Debag_閉じる_Button_Click(sender As Object, e As EventArgs) Handles Friend_Debag_閉じる_Button.Click
        '       閉じるボタンの制御
        Friend_Debag_ListBox.Items.Clear()
        ' The list is emptied, then the form is closed and disposed. After Dispose this instance
        ' cannot be shown again, so reopening needs a new Friend_Debag_Form.
        Me.Close()  '   フォーム
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The work is handed to Friend_Module_Debag_Data_open, which is not part of this class, and
    ''' this form passes it no arguments.
    ''' </summary>
    Private Sub Friend_Debag_ログ出力_Button_Click(sender As Object, e As EventArgs) Handles Friend_Debag_ログ出力_Button.Click
        '       ログ出力ボタンの制御
        Call Friend_Module_Debag_Data_open()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole listing: the list is cleared once, then each table is dumped in turn, and
    ''' every entry starts with a header line of the form "... Entry ( n ) Start" followed by its
    ''' detail lines.
    ''' </summary>
    Private Sub Friend_Debag_Index_Button_Click(sender As Object, e As EventArgs) Handles Friend_Debag_Index_Button.Click
        '       Indexボタンの制御
        '***       Page_Index の処理
        Friend_Debag_ListBox.Items.Clear()  '   リストボックスのクリア
        ' The loop counter is the shared dtControl_Debag_Index_Entry, not a local, so its last
        ' value remains after the handler. Counting from 1 to dtPage_Last_Entry and subtracting 1
        ' below reads slots 0 through count-1, and a count of 0 skips the section.
        For dtControl_Debag_Index_Entry = 1 To dtPage_Last_Entry
            dtControl_Debag_Entry = dtControl_Debag_Index_Entry - 1
            ' Each entry is assigned to a shared work variable (dtPage_Edit here, later
            ' dtGroup_Edit, dtIndex_Debag and dtProcess_Edit), which holds the last entry printed
            ' once the handler ends.
            dtPage_Edit = dtPage(dtControl_Debag_Entry)
            '               データ出力

            dtControl_Debag_List = "Page Entry ( " & CStr(dtPage_Edit.Entry) & " ) Start ************************"   '   データリスト
            ' Each formatted string becomes one list item, so the list shows one row per line of
            ' text.
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            ' Each page gives two rows: the header, then status, top, height, start, end and use
            ' entry values, each converted with CStr and wrapped in parentheses.
            dtControl_Debag_List = "Startu (" & CStr(dtPage_Edit.Status) & ") " &
                "Top (" & CStr(dtPage_Edit.Top) & ") " &
                "Height (" & CStr(dtPage_Edit.Height) & ") " &
                "Start (" & CStr(dtPage_Edit.Start_Entry) & ") " &
                "Ended (" & CStr(dtPage_Edit.Ended_Entry) & ") " &
                "Make (" & CStr(dtPage_Edit.Use_Entry) & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
        Next

        '***       Group_Index の処理
        For dtControl_Debag_Index_Entry = 1 To dtGroup_Last_Entry
            ' Group entries are read the same way, bounded by dtGroup_Last_Entry, and their header
            ' shows the Group field where other sections show Entry.
            dtControl_Debag_Entry = dtControl_Debag_Index_Entry - 1
            dtGroup_Edit = dtGroup(dtControl_Debag_Entry)
            '               データ出力

            dtControl_Debag_List = "Group Entry ( " & CStr(dtGroup_Edit.Group) & " ) Start ************************"   '   データリスト
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Startu (" & CStr(dtGroup_Edit.Status) & ") " &
                "Start (" & CStr(dtGroup_Edit.Index_Start_Entry) & ") " &
                "Ended (" & CStr(dtGroup_Edit.Index_Ended_Entry) & ") " &
                "Make (" & CStr(dtGroup_Edit.Index_Use_Entry) & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
        Next

        '***       Mast_Index の処理
        For dtControl_Debag_Index_Entry = 1 To dtIndex_Mast_Last_Entry
            ' Master index entries, bounded by dtIndex_Mast_Last_Entry, produce six rows each: the
            ' header, layout and state fields, size, date, image and colour fields, the path, the
            ' directory with file name and extension, and the name.
            dtControl_Debag_Entry = dtControl_Debag_Index_Entry - 1
            dtIndex_Debag = dtIndex_Mast(dtControl_Debag_Entry)
            '               データ出力

            dtControl_Debag_List = "Mast_Index Entry ( " & CStr(dtIndex_Debag.Entry) & " ) Start ************ Mast Index *************************"   '   データリスト
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Page (" & CStr(dtIndex_Debag.Page) & " - " & CStr(dtIndex_Debag.Page_Entry) & ") " &
                "Group (" & CStr(dtIndex_Debag.Group) & " - " & CStr(dtIndex_Debag.Group_Entry) & ") " &
                "Top (" & CStr(dtIndex_Debag.Top) & ") " &
                "Left (" & CStr(dtIndex_Debag.Left) & ") " &
                "Height (" & CStr(dtIndex_Debag.Height) & ") " &
                "B-Width (" & CStr(dtIndex_Debag.Button_Width) & ") " &
                "Width (" & CStr(dtIndex_Debag.Width) & ") " &
                "Check (" & CStr(dtIndex_Debag.Check) & ") " &
                "Anchor (" & CStr(dtIndex_Debag.Anchor) & ") " &
                "Mode (" & CStr(dtIndex_Debag.Mode) & ") " &
                "Ix-Type (" & CStr(dtIndex_Debag.Index_Type) & ") " &
                "Status (" & CStr(dtIndex_Debag.Status) & ") " &
                "ID (" & CStr(dtIndex_Debag.ID) & ") " &
                "T-Count (" & CStr(dtIndex_Debag.Text_Count) & ") " &
                "Li-Mode (" & CStr(dtIndex_Debag.Line_Mode) & ")"
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Size (" & CStr(dtIndex_Debag.Size) & ") " &
                "Ac_Date (" & CStr(dtIndex_Debag.Access_Date) & ") " &
                "Wt_Date (" & CStr(dtIndex_Debag.Write_Date) & ") " &
                "Line-Com (" & CStr(dtIndex_Debag.Comment_Line) & ") " &
                "Line-Fuka (" & CStr(dtIndex_Debag.Fuka_Line) & ")" &
                "Im-ID (" & CStr(dtIndex_Debag.Image_ID) & ") " &
                "Im-Number (" & CStr(dtIndex_Debag.Image_Number) & ") " &
                "Color_Mode (" & CStr(dtIndex_Debag.Color_Mode) & ") " &
                "B_No (" & CStr(dtIndex_Debag.Color_B_No) & ") " &
                "F_No (" & CStr(dtIndex_Debag.Color_F_No) & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)

            ' Text fields are wrapped in square brackets, so leading or trailing spaces in paths
            ' and names stay visible.
            dtControl_Debag_List = "Path [" & dtIndex_Debag.Path & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            ' An empty extension is replaced by a single space before printing, so the F-Kaku
            ' field never shows as empty parentheses.
            If dtIndex_Debag.File_Kaku = "" Then dtIndex_Debag.File_Kaku = " "
            dtControl_Debag_List = "Dir  [" & dtIndex_Debag.Dir & "] " &
                "F-Name [" & dtIndex_Debag.File_Name & "] " &
                "F-Kaku (" & dtIndex_Debag.File_Kaku & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)

            ' The name is read directly from dtIndex_Mast by index, not from dtIndex_Debag as the
            ' history and window sections below do.
            dtControl_Debag_List = "Name [" & dtIndex_Mast(dtControl_Debag_Entry).Name & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
        Next


        '***       History_Index の処理
        For dtControl_Debag_Index_Entry = 1 To dtIndex_History_Use_Entry
            ' History entries are bounded by dtIndex_History_Use_Entry, where the other sections
            ' use a Last or Max count. Otherwise they use the same six-row layout as the master
            ' index.
            dtControl_Debag_Entry = dtControl_Debag_Index_Entry - 1
            dtIndex_Debag = dtIndex_History(dtControl_Debag_Entry)
            '               データ出力

            dtControl_Debag_List = "History_Index Entry ( " & CStr(dtIndex_Debag.Entry) & " ) Start ************ History Index *************************"
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Page (" & CStr(dtIndex_Debag.Page) & " - " & CStr(dtIndex_Debag.Page_Entry) & ") " &
                "Group (" & CStr(dtIndex_Debag.Group) & " - " & CStr(dtIndex_Debag.Group_Entry) & ") " &
                "Top (" & CStr(dtIndex_Debag.Top) & ") " &
                "Left (" & CStr(dtIndex_Debag.Left) & ") " &
                "Height (" & CStr(dtIndex_Debag.Height) & ") " &
                "B-Width (" & CStr(dtIndex_Debag.Button_Width) & ") " &
                "Width (" & CStr(dtIndex_Debag.Width) & ") " &
                "Check (" & CStr(dtIndex_Debag.Check) & ") " &
                "Anchor (" & CStr(dtIndex_Debag.Anchor) & ") " &
                "Mode (" & CStr(dtIndex_Debag.Mode) & ") " &
                "Ix-Type (" & CStr(dtIndex_Debag.Index_Type) & ") " &
                "Status (" & CStr(dtIndex_Debag.Status) & ") " &
                "ID (" & CStr(dtIndex_Debag.ID) & ") " &
                "T-Count (" & CStr(dtIndex_Debag.Text_Count) & ") " &
                "Li-Mode (" & CStr(dtIndex_Debag.Line_Mode) & ")"
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Size (" & CStr(dtIndex_Debag.Size) & ") " &
                "Ac_Date (" & CStr(dtIndex_Debag.Access_Date) & ") " &
                "Wt_Date (" & CStr(dtIndex_Debag.Write_Date) & ") " &
                "Line-Com (" & CStr(dtIndex_Debag.Comment_Line) & ") " &
                "Line-Fuka (" & CStr(dtIndex_Debag.Fuka_Line) & ")" &
                "Im-ID (" & CStr(dtIndex_Debag.Image_ID) & ") " &
                "Im-Number (" & CStr(dtIndex_Debag.Image_Number) & ") " &
                "Color_Mode (" & CStr(dtIndex_Debag.Color_Mode) & ") " &
                "B_No (" & CStr(dtIndex_Debag.Color_B_No) & ") " &
                "F_No (" & CStr(dtIndex_Debag.Color_F_No) & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)

            dtControl_Debag_List = "Path [" & dtIndex_Debag.Path & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            If dtIndex_Debag.File_Kaku = "" Then dtIndex_Debag.File_Kaku = " "
            dtControl_Debag_List = "Dir  [" & dtIndex_Debag.Dir & "] " &
                "F-Name [" & dtIndex_Debag.File_Name & "] " &
                "F-Kaku (" & dtIndex_Debag.File_Kaku & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)

            dtControl_Debag_List = "Name [" & dtIndex_Debag.Name & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
        Next


        '   Windows_Index の処理
        For dtControl_Debag_Index_Entry = 1 To dtIndex_Windows_Last_Entry
            ' Window index entries, bounded by dtIndex_Windows_Last_Entry, use the same six-row
            ' layout with a "Windows Index" header.
            dtControl_Debag_Entry = dtControl_Debag_Index_Entry - 1
            dtIndex_Debag = dtIndex_Windows(dtControl_Debag_Entry)
            '               データ出力

            dtControl_Debag_List = "Windows_Index Entry ( " & CStr(dtIndex_Debag.Entry) & " ) Start ************ Windows Index *************************"
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Page (" & CStr(dtIndex_Debag.Page) & " - " & CStr(dtIndex_Debag.Page_Entry) & ") " &
                "Group (" & CStr(dtIndex_Debag.Group) & " - " & CStr(dtIndex_Debag.Group_Entry) & ") " &
                "Top (" & CStr(dtIndex_Debag.Top) & ") " &
                "Left (" & CStr(dtIndex_Debag.Left) & ") " &
                "Height (" & CStr(dtIndex_Debag.Height) & ") " &
                "B-Width (" & CStr(dtIndex_Debag.Button_Width) & ") " &
                "Width (" & CStr(dtIndex_Debag.Width) & ") " &
                "Check (" & CStr(dtIndex_Debag.Check) & ") " &
                "Anchor (" & CStr(dtIndex_Debag.Anchor) & ") " &
                "Mode (" & CStr(dtIndex_Debag.Mode) & ") " &
                "Ix-Type (" & CStr(dtIndex_Debag.Index_Type) & ") " &
                "Status (" & CStr(dtIndex_Debag.Status) & ") " &
                "ID (" & CStr(dtIndex_Debag.ID) & ") " &
                "T-Count (" & CStr(dtIndex_Debag.Text_Count) & ") " &
                "Li-Mode (" & CStr(dtIndex_Debag.Line_Mode) & ")"
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Size (" & CStr(dtIndex_Debag.Size) & ") " &
                "Ac_Date (" & CStr(dtIndex_Debag.Access_Date) & ") " &
                "Wt_Date (" & CStr(dtIndex_Debag.Write_Date) & ") " &
                "Line-Com (" & CStr(dtIndex_Debag.Comment_Line) & ") " &
                "Line-Fuka (" & CStr(dtIndex_Debag.Fuka_Line) & ")" &
                "Im-ID (" & CStr(dtIndex_Debag.Image_ID) & ") " &
                "Im-Number (" & CStr(dtIndex_Debag.Image_Number) & ") " &
                "Color_Mode (" & CStr(dtIndex_Debag.Color_Mode) & ") " &
                "B_No (" & CStr(dtIndex_Debag.Color_B_No) & ") " &
                "F_No (" & CStr(dtIndex_Debag.Color_F_No) & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)

            dtControl_Debag_List = "Path [" & dtIndex_Debag.Path & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            If dtIndex_Debag.File_Kaku = "" Then dtIndex_Debag.File_Kaku = " "
            dtControl_Debag_List = "Dir  [" & dtIndex_Debag.Dir & "] " &
                "F-Name [" & dtIndex_Debag.File_Name & "] " &
                "F-Kaku (" & dtIndex_Debag.File_Kaku & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)

            dtControl_Debag_List = "Name [" & dtIndex_Debag.Name & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
        Next

        '***       Process の処理
        For dtControl_Debag_Index_Entry = 1 To dtProcess_Proc_Max_Entry
            ' Process entries, bounded by dtProcess_Proc_Max_Entry, give three rows: the header,
            ' one row with proc, status, process number and the start and end times, and the path.
            dtControl_Debag_Entry = dtControl_Debag_Index_Entry - 1
            dtProcess_Edit = dtProcess_Proc(dtControl_Debag_Entry)
            '               データ出力

            dtControl_Debag_List = "dtProcess_Proc_Entry Entry ( " & CStr(dtProcess_Edit.Entry) & " ) Start ************ dtProcess_Proc *************************"   '   データリスト
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            ' Start_Time and Ended_Time are joined with & and no CStr, and the & operator converts
            ' them to text itself.
            dtControl_Debag_List = "Proc (" & CStr(dtProcess_Edit.Proc) & ") " &
                "Status (" & CStr(dtProcess_Edit.Status) & ") " &
                "Process_No (" & CStr(dtProcess_Edit.Process_No) & ") " &
                "Start_Time (" & dtProcess_Edit.Start_Time & ") " &
                "Ended_Time (" & dtProcess_Edit.Ended_Time & ") "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
            dtControl_Debag_List = "Path [" & dtProcess_Edit.Path & "] "
            Friend_Debag_ListBox.Items.Add(dtControl_Debag_List)
        Next

    End Sub

    ''' <summary>
    ''' Unlike the Index button, this handler does not clear the list, so each press appends another
    ''' full block after what is already shown. Every row is a short prefix in dcLog_Data plus the
    ''' text in dcLog_Data_Sub. Both variables are declared outside this class and keep the last
    ''' row's values afterwards.
    ''' </summary>
    Private Sub Friend_Debag_Registry_Button_Click(sender As Object, e As EventArgs) Handles Friend_Debag_Registry_Button.Click
        '       Registryボタンの制御
        ' 初期　Version
        dcLog_Data = "レジストリ * Registry_Sub_Version"
        Friend_Debag_ListBox.Items.Add(dcLog_Data)
        ' Each program value is printed next to its Reg counterpart inside angle brackets, so the
        ' two sit side by side on one row.
        dcLog_Data_Sub = "dcProgram_Version     <" & dcProgram_Version &
                        ">  dcProgram_Reg_Version <" & dcProgram_Reg_Version &
                        ">  dcProgram_Revision    <" & dcProgram_Revision &
                        ">  dcProgram_Reg_Revision<" & dcProgram_Reg_Revision & ">"
        dcLog_Data = "Reg_V *"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_key_Version <" & dcProgram_key_Version &
                        "> dcProgram_Reg_Key_Version<" & dcProgram_Reg_Key_Version &
                        "> dcProgram_key_Number  <" & dcProgram_key_Number &
                        "> dcProgram_Reg_Key_Number<" & dcProgram_Reg_Key_Number & ">"
        dcLog_Data = "Reg_V *"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)


        ' オプション関係　ログ
        dcLog_Data = "レジストリ * Registry_Sub_Option"
        Friend_Debag_ListBox.Items.Add(dcLog_Data)
        ' The hundred values dtOption_Select_00 to dtOption_Select_99 are split over three rows,
        ' labelled 00-29, 30-59 and 60-99, and joined by commas with no explicit conversion.
        dcLog_Data_Sub = "Reg 00-29<" & dtOption_Select_00 & "," & dtOption_Select_01 & "," & dtOption_Select_02 & "," & dtOption_Select_03 & "," & dtOption_Select_04 & "," & dtOption_Select_05 & "," & dtOption_Select_06 & "," & dtOption_Select_07 & "," & dtOption_Select_08 & "," & dtOption_Select_09 & "," &
        dtOption_Select_10 & "," & dtOption_Select_11 & "," & dtOption_Select_12 & "," & dtOption_Select_13 & "," & dtOption_Select_14 & "," & dtOption_Select_15 & "," & dtOption_Select_16 & "," & dtOption_Select_17 & "," & dtOption_Select_18 & "," & dtOption_Select_19 & ">" & dtOption_Select_20 & "," & dtOption_Select_21 & "," & dtOption_Select_22 & "," & dtOption_Select_23 & "," & dtOption_Select_24 & "," & dtOption_Select_25 & "," & dtOption_Select_26 & "," & dtOption_Select_27 & "," & dtOption_Select_28 & "," & dtOption_Select_29 & ">"

        dcLog_Data = "Reg_00-29 "
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "Reg 30-59<" & dtOption_Select_30 & "," & dtOption_Select_31 & "," & dtOption_Select_32 & "," & dtOption_Select_33 & "," & dtOption_Select_34 & "," & dtOption_Select_35 & "," & dtOption_Select_36 & "," & dtOption_Select_37 & "," & dtOption_Select_38 & "," & dtOption_Select_39 & "," &
            dtOption_Select_40 & "," & dtOption_Select_41 & "," & dtOption_Select_42 & "," & dtOption_Select_43 & "," & dtOption_Select_44 & "," & dtOption_Select_45 & "," & dtOption_Select_46 & "," & dtOption_Select_47 & "," & dtOption_Select_48 & "," & dtOption_Select_49 & "," & dtOption_Select_50 & "," & dtOption_Select_51 & "," & dtOption_Select_52 & "," & dtOption_Select_53 & "," & dtOption_Select_54 & "," & dtOption_Select_55 & "," & dtOption_Select_56 & "," & dtOption_Select_57 & "," & dtOption_Select_58 & "," & dtOption_Select_59 & ">"
        dcLog_Data = "Reg_30-59 "
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "Reg 60-99<" & dtOption_Select_60 & "," & dtOption_Select_61 & "," & dtOption_Select_62 & "," & dtOption_Select_63 & "," & dtOption_Select_64 & "," & dtOption_Select_65 & "," & dtOption_Select_66 & "," & dtOption_Select_67 & "," & dtOption_Select_68 & "," & dtOption_Select_69 & "," &
            dtOption_Select_70 & "," & dtOption_Select_71 & "," & dtOption_Select_72 & "," & dtOption_Select_73 & "," & dtOption_Select_74 & "," & dtOption_Select_75 & "," & dtOption_Select_76 & "," & dtOption_Select_77 & "," & dtOption_Select_78 & "," & dtOption_Select_79 & "," &
            dtOption_Select_80 & "," & dtOption_Select_81 & "," & dtOption_Select_82 & "," & dtOption_Select_83 & "," & dtOption_Select_84 & "," & dtOption_Select_85 & "," & dtOption_Select_86 & "," & dtOption_Select_87 & "," & dtOption_Select_88 & "," & dtOption_Select_89 & "," &
            dtOption_Select_90 & "," & dtOption_Select_91 & "," & dtOption_Select_92 & "," & dtOption_Select_93 & "," & dtOption_Select_94 & "," & dtOption_Select_95 & "," & dtOption_Select_96 & "," & dtOption_Select_97 & "," & dtOption_Select_98 & "," & dtOption_Select_99 & ">"
        dcLog_Data = "Reg_60-99 "
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)

        ' ユーザーホスト関係 ログ
        dcLog_Data_Sub = "dcProgram_User_Name : " & dcProgram_User_Name
        ' User and host names each get their own row, prefixed "User *" and "Host *".
        dcLog_Data = "User *"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_Host_Name : " & dcProgram_Host_Name
        dcLog_Data = "Host *"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)

        ' ファイル関係 ログ
        dcLog_Data_Sub = "dcProgram_Proc_File_Dir : " & dcProgram_Proc_File_Dir
        dcLog_Data = "File P*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_History_File_Dir : " & dcProgram_History_File_Dir
        dcLog_Data = "File P*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_Watcher_File_Dir : " & dcProgram_Watcher_File_Dir
        dcLog_Data = "File P*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_Image_File_Dir : " & dcProgram_Image_File_Dir
        dcLog_Data = "File I*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_Temp_File_Dir : " & dcProgram_Temp_File_Dir
        dcLog_Data = "File T*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcProgram_List_File_Name : " & dcProgram_Proc_File_Name
        dcLog_Data = "File P*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)

        ' プロテクト ログ
        dcLog_Data_Sub = "dcProgram_Protect_Index_Test_Max_Entry : " & dtIndex_Mast_Max_Entry
        ' The row labelled as the protect test maximum prints the value of dtIndex_Mast_Max_Entry.
        dcLog_Data = "Prot I*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)

        ' ウインドリサイズ　大きさログ
        dcLog_Data_Sub = "dcWindows_Maximized_Height : " & dcWindows_Maximized_Height
        ' The last four rows show the maximized window size and the dcWindows_Max_Height and
        ' dcWindows_Max_Width limits that the drag handler above clamps against, so they explain
        ' where a drag stops.
        dcLog_Data = "Win MH*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "ddcWindows_Maximized_Width : " & dcWindows_Maximized_Width
        dcLog_Data = "Win MW*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)

        dcLog_Data_Sub = "ddcWindows_Max_Height : " & dcWindows_Max_Height
        dcLog_Data = "Win PH*"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)
        dcLog_Data_Sub = "dcWindows_Max_Width : " & dcWindows_Max_Width
        dcLog_Data = "Win PW"
        dcLog_Data_Sub = dcLog_Data_Sub
        Friend_Debag_ListBox.Items.Add(dcLog_Data & dcLog_Data_Sub)

    End Sub

End Class
