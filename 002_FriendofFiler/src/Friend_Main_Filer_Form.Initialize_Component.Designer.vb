Partial Class Friend_Main_Filer_Form
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Main_Filer_Form))
        Me.Friend_Filer_Menu_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Filer_Mem_Term_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Mem_Open_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Menu_UP_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Menu_DOWN_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Sort_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Index_Open_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Index_Close_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Menu_Term_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Data_Button = New System.Windows.Forms.Button()
        Me.Friend_Image_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Prog_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Control_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Folder_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Main_Term_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Main_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Friend_ABC_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Filer_Image_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Filer_Title_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Main_Proc_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Filer_Menu_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Friend_Filer_Menu_Help_Button = New System.Windows.Forms.Button()
        Me.Friend_Filer_Menu_Button = New System.Windows.Forms.Button()
        Me.Friend_Main_Drop_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Hdr_Menu_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Filer_Menu_Button_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Main_Tool_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Filer_Menu_Panel.SuspendLayout()
        Me.Friend_Filer_Image_Panel.SuspendLayout()
        Me.Friend_Hdr_Menu_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Filer_Menu_Panel
        '
        Me.Friend_Filer_Menu_Panel.BackColor = System.Drawing.Color.Black
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Mem_Term_Button)
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Mem_Open_Button)
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Menu_UP_Button)
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Menu_DOWN_Button)
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Sort_Button)
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Index_Open_Button)
        Me.Friend_Filer_Menu_Panel.Controls.Add(Me.Friend_Filer_Index_Close_Button)
        Me.Friend_Filer_Menu_Panel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Friend_Filer_Menu_Panel.Location = New System.Drawing.Point(36, 24)
        Me.Friend_Filer_Menu_Panel.Name = "Friend_Filer_Menu_Panel"
        Me.Friend_Filer_Menu_Panel.Size = New System.Drawing.Size(504, 24)
        Me.Friend_Filer_Menu_Panel.TabIndex = 1
        '
        'Friend_Filer_Mem_Term_Button
        '
        Me.Friend_Filer_Mem_Term_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Filer_Mem_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Mem_Term_Button.Location = New System.Drawing.Point(244, 0)
        Me.Friend_Filer_Mem_Term_Button.Name = "Friend_Filer_Mem_Term_Button"
        Me.Friend_Filer_Mem_Term_Button.Size = New System.Drawing.Size(76, 24)
        Me.Friend_Filer_Mem_Term_Button.TabIndex = 11
        Me.Friend_Filer_Mem_Term_Button.UseVisualStyleBackColor = True
        '
        'Friend_Filer_Mem_Open_Button
        '
        Me.Friend_Filer_Mem_Open_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Filer_Mem_Open_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Mem_Open_Button.Location = New System.Drawing.Point(168, 0)
        Me.Friend_Filer_Mem_Open_Button.Name = "Friend_Filer_Mem_Open_Button"
        Me.Friend_Filer_Mem_Open_Button.Size = New System.Drawing.Size(76, 24)
        Me.Friend_Filer_Mem_Open_Button.TabIndex = 10
        Me.Friend_Filer_Mem_Open_Button.UseVisualStyleBackColor = True
        '
        'Friend_Filer_Menu_UP_Button
        '
        Me.Friend_Filer_Menu_UP_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Menu_UP_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Filer_Menu_UP_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Menu_UP_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Menu_UP_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Menu_UP_Button.Location = New System.Drawing.Point(384, 0)
        Me.Friend_Filer_Menu_UP_Button.Name = "Friend_Filer_Menu_UP_Button"
        Me.Friend_Filer_Menu_UP_Button.Size = New System.Drawing.Size(60, 24)
        Me.Friend_Filer_Menu_UP_Button.TabIndex = 8
        Me.Friend_Filer_Menu_UP_Button.Text = "上頁"
        Me.Friend_Filer_Menu_UP_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Menu_DOWN_Button
        '
        Me.Friend_Filer_Menu_DOWN_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Menu_DOWN_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Filer_Menu_DOWN_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Menu_DOWN_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Menu_DOWN_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Menu_DOWN_Button.Location = New System.Drawing.Point(444, 0)
        Me.Friend_Filer_Menu_DOWN_Button.Name = "Friend_Filer_Menu_DOWN_Button"
        Me.Friend_Filer_Menu_DOWN_Button.Size = New System.Drawing.Size(60, 24)
        Me.Friend_Filer_Menu_DOWN_Button.TabIndex = 9
        Me.Friend_Filer_Menu_DOWN_Button.Text = "下頁"
        Me.Friend_Filer_Menu_DOWN_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Sort_Button
        '
        Me.Friend_Filer_Sort_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Sort_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Filer_Sort_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Sort_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Sort_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Sort_Button.Location = New System.Drawing.Point(92, 0)
        Me.Friend_Filer_Sort_Button.Name = "Friend_Filer_Sort_Button"
        Me.Friend_Filer_Sort_Button.Size = New System.Drawing.Size(76, 24)
        Me.Friend_Filer_Sort_Button.TabIndex = 4
        Me.Friend_Filer_Sort_Button.Text = "ソート"
        Me.Friend_Filer_Sort_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Index_Open_Button
        '
        Me.Friend_Filer_Index_Open_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Index_Open_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Filer_Index_Open_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Index_Open_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Index_Open_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Index_Open_Button.Location = New System.Drawing.Point(46, 0)
        Me.Friend_Filer_Index_Open_Button.Name = "Friend_Filer_Index_Open_Button"
        Me.Friend_Filer_Index_Open_Button.Size = New System.Drawing.Size(46, 24)
        Me.Friend_Filer_Index_Open_Button.TabIndex = 3
        Me.Friend_Filer_Index_Open_Button.Text = "■"
        Me.Friend_Filer_Index_Open_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Index_Close_Button
        '
        Me.Friend_Filer_Index_Close_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Index_Close_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Filer_Index_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Index_Close_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Index_Close_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Index_Close_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Filer_Index_Close_Button.Name = "Friend_Filer_Index_Close_Button"
        Me.Friend_Filer_Index_Close_Button.Size = New System.Drawing.Size(46, 24)
        Me.Friend_Filer_Index_Close_Button.TabIndex = 2
        Me.Friend_Filer_Index_Close_Button.Text = "＝"
        Me.Friend_Filer_Index_Close_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Menu_Term_Button
        '
        Me.Friend_Filer_Menu_Term_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Menu_Term_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Filer_Menu_Term_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Menu_Term_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Menu_Term_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Menu_Term_Button.Location = New System.Drawing.Point(444, 0)
        Me.Friend_Filer_Menu_Term_Button.Name = "Friend_Filer_Menu_Term_Button"
        Me.Friend_Filer_Menu_Term_Button.Size = New System.Drawing.Size(60, 24)
        Me.Friend_Filer_Menu_Term_Button.TabIndex = 13
        Me.Friend_Filer_Menu_Term_Button.Text = "閉じる"
        Me.Friend_Filer_Menu_Term_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Data_Button
        '
        Me.Friend_Filer_Data_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Filer_Data_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Data_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Data_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Data_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Filer_Data_Button.Name = "Friend_Filer_Data_Button"
        Me.Friend_Filer_Data_Button.Size = New System.Drawing.Size(324, 24)
        Me.Friend_Filer_Data_Button.TabIndex = 10
        Me.Friend_Filer_Data_Button.Text = "Button12"
        Me.Friend_Filer_Data_Button.UseVisualStyleBackColor = True
        '
        'Friend_Image_ImageList
        '
        Me.Friend_Image_ImageList.ImageStream = CType(resources.GetObject("Friend_Image_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_Image_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_Image_ImageList.Images.SetKeyName(0, "Image_002.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(1, "Image_001.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(2, "035.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(3, "041.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(4, "042.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(5, "051.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(6, "052.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(7, "053.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(8, "054.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(9, "055.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(10, "056.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(11, "057.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(12, "058.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(13, "059.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(14, "060.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(15, "061.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(16, "062.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(17, "063.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(18, "064.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(19, "065.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(20, "066.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(21, "067.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(22, "068.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(23, "069.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(24, "070.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(25, "071.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(26, "072.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(27, "073.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(28, "074.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(29, "075.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(30, "0561.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(31, "0591.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(32, "0592.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(33, "0721.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(34, "Myu_Launcher_016.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(35, "Myu_Launcher_017.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(36, "Myu_Launcher_018.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(37, "Myu_Launcher_019.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(38, "Myu_Launcher_020.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(39, "Myu_Launcher_021.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(40, "Myu_Launcher_022.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(41, "Myu_Launcher_023.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(42, "Myu_Launcher_024.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(43, "Myu_Launcher_025.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(44, "Myu_Launcher_026.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(45, "Myu_Launcher_027.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(46, "Myu_Launcher_028.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(47, "Myu_Launcher_030.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(48, "Myu_Launcher_031.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(49, "Myu_Launcher_032.png")
        Me.Friend_Image_ImageList.Images.SetKeyName(50, "Myu_Launcher_033.png")
        '
        'Friend_Prog_ImageList
        '
        Me.Friend_Prog_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.Friend_Prog_ImageList.ImageSize = New System.Drawing.Size(20, 20)
        Me.Friend_Prog_ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Friend_Control_ImageList
        '
        Me.Friend_Control_ImageList.ImageStream = CType(resources.GetObject("Friend_Control_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_Control_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_Control_ImageList.Images.SetKeyName(0, "Friend_of_Shortcut.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(1, "Friend.ico")
        Me.Friend_Control_ImageList.Images.SetKeyName(2, "Index_Not_Use.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(3, "#004.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(4, "#003.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(5, "#002.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(6, "Image_Noy_Use.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(7, "#007.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(8, "Check_Ico_01.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(9, "Check_Ico_02.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(10, "Check_Ico_03.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(11, "Check_Ico.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(12, "Limewire-Pro-2-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(13, "folder-flower-beige-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(14, "folder-flower-black-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(15, "folder-flower-blue-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(16, "folder-flower-green-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(17, "folder-flower-light-grey-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(18, "folder-flower-lila-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(19, "folder-flower-orange-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(20, "folder-flower-pink-icon[1].png")
        '
        'Friend_Folder_ImageList
        '
        Me.Friend_Folder_ImageList.ImageStream = CType(resources.GetObject("Friend_Folder_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_Folder_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_Folder_ImageList.Images.SetKeyName(0, "0.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(1, "1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(2, "2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(3, "3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(4, "4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(5, "5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(6, "6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(7, "7.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(8, "A1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(9, "A2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(10, "A3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(11, "A4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(12, "A5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(13, "A6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(14, "A7.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(15, "A8.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(16, "A12.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(17, "A13.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(18, "A14.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(19, "A15.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(20, "A16.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(21, "A17.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(22, "A18.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(23, "A19.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(24, "A20.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(25, "A21.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(26, "A22.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(27, "A23.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(28, "B1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(29, "B2.ico")
        Me.Friend_Folder_ImageList.Images.SetKeyName(30, "B3.ico")
        Me.Friend_Folder_ImageList.Images.SetKeyName(31, "C1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(32, "C2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(33, "C3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(34, "C4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(35, "C5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(36, "C6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(37, "C7.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(38, "C8.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(39, "C9.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(40, "C10.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(41, "C11.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(42, "C12.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(43, "C13.png")
        '
        'Friend_Main_Term_Timer
        '
        Me.Friend_Main_Term_Timer.Interval = 200
        '
        'Friend_Main_NotifyIcon
        '
        Me.Friend_Main_NotifyIcon.BalloonTipTitle = "Friend of Filer"
        Me.Friend_Main_NotifyIcon.Icon = CType(resources.GetObject("Friend_Main_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.Friend_Main_NotifyIcon.Text = "ダブルクリックで【Friend of Filer】を終了"
        Me.Friend_Main_NotifyIcon.Visible = True
        '
        'Friend_ABC_ImageList
        '
        Me.Friend_ABC_ImageList.ImageStream = CType(resources.GetObject("Friend_ABC_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_ABC_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_ABC_ImageList.Images.SetKeyName(0, "A.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(1, "B.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(2, "C.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(3, "D.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(4, "E.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(5, "F.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(6, "G.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(7, "H.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(8, "I.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(9, "J.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(10, "K.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(11, "L.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(12, "M.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(13, "N.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(14, "O.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(15, "P.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(16, "Q.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(17, "R.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(18, "S.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(19, "T.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(20, "U.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(21, "V.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(22, "W.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(23, "X.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(24, "Y.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(25, "Z.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(26, "クエッション.jpg")
        '
        'Friend_Filer_Image_Panel
        '
        Me.Friend_Filer_Image_Panel.Controls.Add(Me.Friend_Filer_Title_Button)
        Me.Friend_Filer_Image_Panel.Controls.Add(Me.Friend_Filer_Image_Button)
        Me.Friend_Filer_Image_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Filer_Image_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Filer_Image_Panel.Name = "Friend_Filer_Image_Panel"
        Me.Friend_Filer_Image_Panel.Size = New System.Drawing.Size(36, 48)
        Me.Friend_Filer_Image_Panel.TabIndex = 0
        '
        'Friend_Filer_Title_Button
        '
        Me.Friend_Filer_Title_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Filer_Title_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Filer_Title_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Title_Button.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Title_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Title_Button.Location = New System.Drawing.Point(0, 26)
        Me.Friend_Filer_Title_Button.Name = "Friend_Filer_Title_Button"
        Me.Friend_Filer_Title_Button.Size = New System.Drawing.Size(36, 22)
        Me.Friend_Filer_Title_Button.TabIndex = 1
        Me.Friend_Filer_Title_Button.Text = "F1"
        Me.Friend_Filer_Title_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Image_Button
        '
        Me.Friend_Filer_Image_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Filer_Image_Button.BackgroundImage = My.Resources.Resources.Shortcut_Form_Folder_321
        Me.Friend_Filer_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Filer_Image_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Filer_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Image_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Filer_Image_Button.Name = "Friend_Filer_Image_Button"
        Me.Friend_Filer_Image_Button.Size = New System.Drawing.Size(36, 26)
        Me.Friend_Filer_Image_Button.TabIndex = 1
        Me.Friend_Filer_Image_Button.TabStop = False
        Me.Friend_Filer_Image_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Friend_Filer_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Main_Proc_Timer
        '
        Me.Friend_Main_Proc_Timer.Interval = 200
        '
        'Friend_Filer_Menu_ToolTip
        '
        Me.Friend_Filer_Menu_ToolTip.AutoPopDelay = 2000
        Me.Friend_Filer_Menu_ToolTip.BackColor = System.Drawing.Color.Black
        Me.Friend_Filer_Menu_ToolTip.ForeColor = System.Drawing.SystemColors.Window
        Me.Friend_Filer_Menu_ToolTip.InitialDelay = 500
        Me.Friend_Filer_Menu_ToolTip.ReshowDelay = 100
        Me.Friend_Filer_Menu_ToolTip.ToolTipTitle = "[Friend of Filer]"
        '
        'Friend_Filer_Menu_Help_Button
        '
        Me.Friend_Filer_Menu_Help_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Menu_Help_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Filer_Menu_Help_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Menu_Help_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Menu_Help_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Menu_Help_Button.Location = New System.Drawing.Point(384, 0)
        Me.Friend_Filer_Menu_Help_Button.Name = "Friend_Filer_Menu_Help_Button"
        Me.Friend_Filer_Menu_Help_Button.Size = New System.Drawing.Size(60, 24)
        Me.Friend_Filer_Menu_Help_Button.TabIndex = 11
        Me.Friend_Filer_Menu_Help_Button.Text = "ヘルプ"
        Me.Friend_Filer_Menu_Help_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Menu_Button
        '
        Me.Friend_Filer_Menu_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Filer_Menu_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Filer_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Filer_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Filer_Menu_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Filer_Menu_Button.Location = New System.Drawing.Point(324, 0)
        Me.Friend_Filer_Menu_Button.Name = "Friend_Filer_Menu_Button"
        Me.Friend_Filer_Menu_Button.Size = New System.Drawing.Size(60, 24)
        Me.Friend_Filer_Menu_Button.TabIndex = 12
        Me.Friend_Filer_Menu_Button.Text = "ドライブ"
        Me.Friend_Filer_Menu_Button.UseVisualStyleBackColor = False
        '
        'Friend_Main_Drop_Timer
        '
        Me.Friend_Main_Drop_Timer.Interval = 200
        '
        'Friend_Hdr_Menu_Panel
        '
        Me.Friend_Hdr_Menu_Panel.Controls.Add(Me.Friend_Filer_Data_Button)
        Me.Friend_Hdr_Menu_Panel.Controls.Add(Me.Friend_Filer_Menu_Button)
        Me.Friend_Hdr_Menu_Panel.Controls.Add(Me.Friend_Filer_Menu_Help_Button)
        Me.Friend_Hdr_Menu_Panel.Controls.Add(Me.Friend_Filer_Menu_Term_Button)
        Me.Friend_Hdr_Menu_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Hdr_Menu_Panel.Location = New System.Drawing.Point(36, 0)
        Me.Friend_Hdr_Menu_Panel.Name = "Friend_Hdr_Menu_Panel"
        Me.Friend_Hdr_Menu_Panel.Size = New System.Drawing.Size(504, 24)
        Me.Friend_Hdr_Menu_Panel.TabIndex = 9
        '
        'Friend_Filer_Menu_Button_Timer
        '
        Me.Friend_Filer_Menu_Button_Timer.Interval = 200
        '
        'Friend_Main_Tool_Timer
        '
        Me.Friend_Main_Tool_Timer.Interval = 200
        '
        'Friend_Main_Filer_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(540, 48)
        Me.Controls.Add(Me.Friend_Hdr_Menu_Panel)
        Me.Controls.Add(Me.Friend_Filer_Menu_Panel)
        Me.Controls.Add(Me.Friend_Filer_Image_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Friend_Main_Filer_Form"
        Me.Text = "Friend_of_Filer"
        Me.Friend_Filer_Menu_Panel.ResumeLayout(False)
        Me.Friend_Filer_Image_Panel.ResumeLayout(False)
        Me.Friend_Hdr_Menu_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
