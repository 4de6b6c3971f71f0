Partial Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Folder_Mente_Form))
        Me.Mente_Form_Button = New System.Windows.Forms.Button()
        Me.Mente_Menu_Button = New System.Windows.Forms.Button()
        Me.Mente_Page_UP_Button = New System.Windows.Forms.Button()
        Me.Mente_Page_DOWN_Button = New System.Windows.Forms.Button()
        Me.Mente_Delete_Button = New System.Windows.Forms.Button()
        Me.Mente_UNDO_Button = New System.Windows.Forms.Button()
        Me.Mente_DROP_Button = New System.Windows.Forms.Button()
        Me.Mente_Line_UP_Button = New System.Windows.Forms.Button()
        Me.Mente_Line_DOWN_Button = New System.Windows.Forms.Button()
        Me.Mente_アンカー_Button = New System.Windows.Forms.Button()
        Me.Mente_Index_削除_未使用_Button = New System.Windows.Forms.Button()
        Me.Mente_ReSet_Button = New System.Windows.Forms.Button()
        Me.Mente_Menu_Re_Set_Button = New System.Windows.Forms.Button()
        Me.Mente_Index_未使用_追加_Button = New System.Windows.Forms.Button()
        Me.Mente_Panel_Button = New System.Windows.Forms.Button()
        Me.Mente_All_Check_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Panel_000 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_001 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_002 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_003 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_004 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_005 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_006 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_007 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel_008 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_Panel = New System.Windows.Forms.Panel()
        Me.Friend_HDR_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Menu_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Mente_Form_Button
        '
        Me.Mente_Form_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Form_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Form_Button.Font = New System.Drawing.Font("ＭＳ 明朝", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Form_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Form_Button.Location = New System.Drawing.Point(0, 30)
        Me.Mente_Form_Button.Name = "Mente_Form_Button"
        Me.Mente_Form_Button.Size = New System.Drawing.Size(60, 42)
        Me.Mente_Form_Button.TabIndex = 0
        Me.Mente_Form_Button.Text = "Page" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "20/20" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "001/001"
        Me.Mente_Form_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Mente_Form_Button.UseVisualStyleBackColor = True
        '
        'Mente_Menu_Button
        '
        Me.Mente_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Menu_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Menu_Button.Location = New System.Drawing.Point(0, 4)
        Me.Mente_Menu_Button.Name = "Mente_Menu_Button"
        Me.Mente_Menu_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Menu_Button.TabIndex = 0
        Me.Mente_Menu_Button.Text = "メンテ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "終了"
        Me.Mente_Menu_Button.UseVisualStyleBackColor = False
        '
        'Mente_Page_UP_Button
        '
        Me.Mente_Page_UP_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Page_UP_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Page_UP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Page_UP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Page_UP_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Page_UP_Button.Location = New System.Drawing.Point(0, 46)
        Me.Mente_Page_UP_Button.Name = "Mente_Page_UP_Button"
        Me.Mente_Page_UP_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Page_UP_Button.TabIndex = 1
        Me.Mente_Page_UP_Button.Text = "上頁"
        Me.Mente_Page_UP_Button.UseVisualStyleBackColor = False
        '
        'Mente_Page_DOWN_Button
        '
        Me.Mente_Page_DOWN_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Page_DOWN_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Page_DOWN_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Page_DOWN_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Page_DOWN_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Page_DOWN_Button.Location = New System.Drawing.Point(0, 84)
        Me.Mente_Page_DOWN_Button.Name = "Mente_Page_DOWN_Button"
        Me.Mente_Page_DOWN_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Page_DOWN_Button.TabIndex = 2
        Me.Mente_Page_DOWN_Button.Text = "下頁"
        Me.Mente_Page_DOWN_Button.UseVisualStyleBackColor = False
        '
        'Mente_Delete_Button
        '
        Me.Mente_Delete_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Delete_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Delete_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Delete_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Delete_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Delete_Button.Location = New System.Drawing.Point(0, 168)
        Me.Mente_Delete_Button.Name = "Mente_Delete_Button"
        Me.Mente_Delete_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Delete_Button.TabIndex = 4
        Me.Mente_Delete_Button.Text = "削除"
        Me.Mente_Delete_Button.UseVisualStyleBackColor = False
        '
        'Mente_UNDO_Button
        '
        Me.Mente_UNDO_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_UNDO_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_UNDO_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_UNDO_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_UNDO_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_UNDO_Button.Location = New System.Drawing.Point(0, 206)
        Me.Mente_UNDO_Button.Name = "Mente_UNDO_Button"
        Me.Mente_UNDO_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_UNDO_Button.TabIndex = 5
        Me.Mente_UNDO_Button.Text = "UNDO"
        Me.Mente_UNDO_Button.UseVisualStyleBackColor = False
        '
        'Mente_DROP_Button
        '
        Me.Mente_DROP_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_DROP_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_DROP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_DROP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_DROP_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_DROP_Button.Location = New System.Drawing.Point(0, 126)
        Me.Mente_DROP_Button.Name = "Mente_DROP_Button"
        Me.Mente_DROP_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_DROP_Button.TabIndex = 3
        Me.Mente_DROP_Button.Text = "DROP"
        Me.Mente_DROP_Button.UseVisualStyleBackColor = False
        '
        'Mente_Line_UP_Button
        '
        Me.Mente_Line_UP_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Line_UP_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Line_UP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Line_UP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Line_UP_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Line_UP_Button.Location = New System.Drawing.Point(0, 248)
        Me.Mente_Line_UP_Button.Name = "Mente_Line_UP_Button"
        Me.Mente_Line_UP_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Line_UP_Button.TabIndex = 6
        Me.Mente_Line_UP_Button.Text = "上移動"
        Me.Mente_Line_UP_Button.UseVisualStyleBackColor = False
        '
        'Mente_Line_DOWN_Button
        '
        Me.Mente_Line_DOWN_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Line_DOWN_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Line_DOWN_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Line_DOWN_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Line_DOWN_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Line_DOWN_Button.Location = New System.Drawing.Point(0, 286)
        Me.Mente_Line_DOWN_Button.Name = "Mente_Line_DOWN_Button"
        Me.Mente_Line_DOWN_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Line_DOWN_Button.TabIndex = 7
        Me.Mente_Line_DOWN_Button.Text = "下移動"
        Me.Mente_Line_DOWN_Button.UseVisualStyleBackColor = False
        '
        'Mente_アンカー_Button
        '
        Me.Mente_アンカー_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_アンカー_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_アンカー_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_アンカー_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_アンカー_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_アンカー_Button.Location = New System.Drawing.Point(0, 328)
        Me.Mente_アンカー_Button.Name = "Mente_アンカー_Button"
        Me.Mente_アンカー_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_アンカー_Button.TabIndex = 8
        Me.Mente_アンカー_Button.Text = "アンカー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Mente_アンカー_Button.UseVisualStyleBackColor = False
        '
        'Mente_Index_削除_未使用_Button
        '
        Me.Mente_Index_削除_未使用_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Index_削除_未使用_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Index_削除_未使用_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Index_削除_未使用_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Index_削除_未使用_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Index_削除_未使用_Button.Location = New System.Drawing.Point(0, 366)
        Me.Mente_Index_削除_未使用_Button.Name = "Mente_Index_削除_未使用_Button"
        Me.Mente_Index_削除_未使用_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Index_削除_未使用_Button.TabIndex = 9
        Me.Mente_Index_削除_未使用_Button.Text = "削除→" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "未使用"
        Me.Mente_Index_削除_未使用_Button.UseVisualStyleBackColor = False
        '
        'Mente_ReSet_Button
        '
        Me.Mente_ReSet_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_ReSet_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_ReSet_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_ReSet_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_ReSet_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_ReSet_Button.Location = New System.Drawing.Point(0, 484)
        Me.Mente_ReSet_Button.Name = "Mente_ReSet_Button"
        Me.Mente_ReSet_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_ReSet_Button.TabIndex = 12
        Me.Mente_ReSet_Button.Text = "全選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "リセット"
        Me.Mente_ReSet_Button.UseVisualStyleBackColor = False
        '
        'Mente_Menu_Re_Set_Button
        '
        Me.Mente_Menu_Re_Set_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Menu_Re_Set_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Menu_Re_Set_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Menu_Re_Set_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Menu_Re_Set_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Menu_Re_Set_Button.Location = New System.Drawing.Point(0, 526)
        Me.Mente_Menu_Re_Set_Button.Name = "Mente_Menu_Re_Set_Button"
        Me.Mente_Menu_Re_Set_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Menu_Re_Set_Button.TabIndex = 13
        Me.Mente_Menu_Re_Set_Button.Text = "メンテ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "破棄"
        Me.Mente_Menu_Re_Set_Button.UseVisualStyleBackColor = False
        '
        'Mente_Index_未使用_追加_Button
        '
        Me.Mente_Index_未使用_追加_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Index_未使用_追加_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Index_未使用_追加_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Index_未使用_追加_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Index_未使用_追加_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Index_未使用_追加_Button.Location = New System.Drawing.Point(0, 404)
        Me.Mente_Index_未使用_追加_Button.Name = "Mente_Index_未使用_追加_Button"
        Me.Mente_Index_未使用_追加_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Index_未使用_追加_Button.TabIndex = 10
        Me.Mente_Index_未使用_追加_Button.Text = "未使用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "→追加"
        Me.Mente_Index_未使用_追加_Button.UseVisualStyleBackColor = False
        '
        'Mente_Panel_Button
        '
        Me.Mente_Panel_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_Panel_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_Panel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_Panel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_Panel_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_Panel_Button.Location = New System.Drawing.Point(0, 568)
        Me.Mente_Panel_Button.Name = "Mente_Panel_Button"
        Me.Mente_Panel_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_Panel_Button.TabIndex = 14
        Me.Mente_Panel_Button.Text = "非表示"
        Me.Mente_Panel_Button.UseVisualStyleBackColor = False
        '
        'Mente_All_Check_Button
        '
        Me.Mente_All_Check_Button.BackColor = System.Drawing.Color.Gray
        Me.Mente_All_Check_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Mente_All_Check_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Mente_All_Check_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mente_All_Check_Button.ForeColor = System.Drawing.Color.White
        Me.Mente_All_Check_Button.Location = New System.Drawing.Point(0, 446)
        Me.Mente_All_Check_Button.Name = "Mente_All_Check_Button"
        Me.Mente_All_Check_Button.Size = New System.Drawing.Size(60, 38)
        Me.Mente_All_Check_Button.TabIndex = 11
        Me.Mente_All_Check_Button.Text = "ページ内" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "全選択"
        Me.Mente_All_Check_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Panel_000
        '
        Me.Friend_Menu_Panel_000.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_000.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_000.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Menu_Panel_000.Name = "Friend_Menu_Panel_000"
        Me.Friend_Menu_Panel_000.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_000.TabIndex = 0
        '
        'Friend_Menu_Panel_001
        '
        Me.Friend_Menu_Panel_001.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_001.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_001.Location = New System.Drawing.Point(0, 42)
        Me.Friend_Menu_Panel_001.Name = "Friend_Menu_Panel_001"
        Me.Friend_Menu_Panel_001.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_001.TabIndex = 0
        '
        'Friend_Menu_Panel_002
        '
        Me.Friend_Menu_Panel_002.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_002.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_002.Location = New System.Drawing.Point(0, 122)
        Me.Friend_Menu_Panel_002.Name = "Friend_Menu_Panel_002"
        Me.Friend_Menu_Panel_002.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_002.TabIndex = 9
        '
        'Friend_Menu_Panel_003
        '
        Me.Friend_Menu_Panel_003.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_003.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_003.Location = New System.Drawing.Point(0, 164)
        Me.Friend_Menu_Panel_003.Name = "Friend_Menu_Panel_003"
        Me.Friend_Menu_Panel_003.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_003.TabIndex = 14
        '
        'Friend_Menu_Panel_004
        '
        Me.Friend_Menu_Panel_004.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_004.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_004.Location = New System.Drawing.Point(0, 244)
        Me.Friend_Menu_Panel_004.Name = "Friend_Menu_Panel_004"
        Me.Friend_Menu_Panel_004.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_004.TabIndex = 7
        '
        'Friend_Menu_Panel_005
        '
        Me.Friend_Menu_Panel_005.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_005.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_005.Location = New System.Drawing.Point(0, 324)
        Me.Friend_Menu_Panel_005.Name = "Friend_Menu_Panel_005"
        Me.Friend_Menu_Panel_005.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_005.TabIndex = 1
        '
        'Friend_Menu_Panel_006
        '
        Me.Friend_Menu_Panel_006.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_006.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_006.Location = New System.Drawing.Point(0, 442)
        Me.Friend_Menu_Panel_006.Name = "Friend_Menu_Panel_006"
        Me.Friend_Menu_Panel_006.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_006.TabIndex = 17
        '
        'Friend_Menu_Panel_007
        '
        Me.Friend_Menu_Panel_007.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_007.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_007.Location = New System.Drawing.Point(0, 522)
        Me.Friend_Menu_Panel_007.Name = "Friend_Menu_Panel_007"
        Me.Friend_Menu_Panel_007.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_007.TabIndex = 19
        '
        'Friend_Menu_Panel_008
        '
        Me.Friend_Menu_Panel_008.BackColor = System.Drawing.Color.Black
        Me.Friend_Menu_Panel_008.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel_008.Location = New System.Drawing.Point(0, 564)
        Me.Friend_Menu_Panel_008.Name = "Friend_Menu_Panel_008"
        Me.Friend_Menu_Panel_008.Size = New System.Drawing.Size(60, 4)
        Me.Friend_Menu_Panel_008.TabIndex = 24
        '
        'Friend_Menu_Panel
        '
        Me.Friend_Menu_Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Panel_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_008)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Menu_Re_Set_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_007)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_ReSet_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_All_Check_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_006)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Index_未使用_追加_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Index_削除_未使用_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_アンカー_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_005)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Line_DOWN_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Line_UP_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_004)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_UNDO_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Delete_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_003)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_DROP_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_002)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Page_DOWN_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Page_UP_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_001)
        Me.Friend_Menu_Panel.Controls.Add(Me.Mente_Menu_Button)
        Me.Friend_Menu_Panel.Controls.Add(Me.Friend_Menu_Panel_000)
        Me.Friend_Menu_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Menu_Panel.Location = New System.Drawing.Point(0, 72)
        Me.Friend_Menu_Panel.Name = "Friend_Menu_Panel"
        Me.Friend_Menu_Panel.Size = New System.Drawing.Size(60, 615)
        Me.Friend_Menu_Panel.TabIndex = 1
        '
        'Friend_HDR_Panel
        '
        Me.Friend_HDR_Panel.BackColor = System.Drawing.Color.Gray
        Me.Friend_HDR_Panel.BackgroundImage = My.Resources.Resources.Shortcut_Form_Main_32
        Me.Friend_HDR_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_HDR_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_HDR_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_HDR_Panel.Name = "Friend_HDR_Panel"
        Me.Friend_HDR_Panel.Size = New System.Drawing.Size(60, 30)
        Me.Friend_HDR_Panel.TabIndex = 19
        '
        'Folder_Mente_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(60, 912)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Menu_Panel)
        Me.Controls.Add(Me.Mente_Form_Button)
        Me.Controls.Add(Me.Friend_HDR_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Folder_Mente_Form"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Friend_Menu_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Friend_HDR_Panel As Panel
    Friend WithEvents Mente_Form_Button As Button
    Friend WithEvents Mente_Menu_Button As Button
    Friend WithEvents Friend_Menu_Panel_000 As Panel
    Friend WithEvents Friend_Menu_Panel_001 As Panel
End Class
