Partial Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Option_Color_Form))
        Me.Friend_Menu_反映_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_初期設定_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Menu = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Menu_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Sub_Color_Menu = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Menu_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Menu_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Shcat_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Short = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Shcat_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Shcat_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Index = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Index_Hold_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Delete_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Select_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_File_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Hold = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Index_Hold_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Hold_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Delete = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Index_Delete_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Delete_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Folder_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Select = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Index_Select_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Select_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_File = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Index_File_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_File_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Folder = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Index_Folder_Reset_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Index_Folder_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Color_Form = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_Form_Update_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Form_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_GroupBox_Fome_Color = New System.Windows.Forms.GroupBox()
        Me.Friend_Back_RadioButton_その他 = New System.Windows.Forms.RadioButton()
        Me.Friend_Back_RadioButton_Navy = New System.Windows.Forms.RadioButton()
        Me.Friend_Back_RadioButton_Dimgray = New System.Windows.Forms.RadioButton()
        Me.Friend_Back_RadioButton_Indigo = New System.Windows.Forms.RadioButton()
        Me.Friend_Back_RadioButton_Purple = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Friend_Menu_閉じる_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Title_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_Form_Hdr_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Color_GroupBox_Color_Menu.SuspendLayout()
        Me.Friend_Color_GroupBox_Sub_Color_Menu.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Short.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Index.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Hold.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Delete.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Select.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_File.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Folder.SuspendLayout()
        Me.Friend_Color_GroupBox_Color_Form.SuspendLayout()
        Me.Friend_Color_GroupBox_Fome_Color.SuspendLayout()
        Me.Friend_Color_Form_Hdr_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Menu_反映_Button
        '
        Me.Friend_Menu_反映_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Menu_反映_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Menu_反映_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_反映_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_反映_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Menu_反映_Button.Location = New System.Drawing.Point(298, 0)
        Me.Friend_Menu_反映_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_反映_Button.Name = "Friend_Menu_反映_Button"
        Me.Friend_Menu_反映_Button.Size = New System.Drawing.Size(68, 26)
        Me.Friend_Menu_反映_Button.TabIndex = 8
        Me.Friend_Menu_反映_Button.Text = "反映"
        Me.Friend_Menu_反映_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_初期設定_Button
        '
        Me.Friend_Menu_初期設定_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Menu_初期設定_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Menu_初期設定_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_初期設定_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_初期設定_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Menu_初期設定_Button.Location = New System.Drawing.Point(162, 0)
        Me.Friend_Menu_初期設定_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_初期設定_Button.Name = "Friend_Menu_初期設定_Button"
        Me.Friend_Menu_初期設定_Button.Size = New System.Drawing.Size(68, 26)
        Me.Friend_Menu_初期設定_Button.TabIndex = 10
        Me.Friend_Menu_初期設定_Button.Text = "初期化"
        Me.Friend_Menu_初期設定_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Menu
        '
        Me.Friend_Color_GroupBox_Color_Menu.Controls.Add(Me.Friend_Color_Menu_Image_Button)
        Me.Friend_Color_GroupBox_Color_Menu.Controls.Add(Me.Friend_Color_GroupBox_Sub_Color_Menu)
        Me.Friend_Color_GroupBox_Color_Menu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_GroupBox_Color_Menu.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Menu.Location = New System.Drawing.Point(5, 165)
        Me.Friend_Color_GroupBox_Color_Menu.Name = "Friend_Color_GroupBox_Color_Menu"
        Me.Friend_Color_GroupBox_Color_Menu.Size = New System.Drawing.Size(357, 74)
        Me.Friend_Color_GroupBox_Color_Menu.TabIndex = 12
        Me.Friend_Color_GroupBox_Color_Menu.TabStop = False
        Me.Friend_Color_GroupBox_Color_Menu.Text = "＜メニュー・ショートカットカラー＞"
        '
        'Friend_Color_Menu_Image_Button
        '
        Me.Friend_Color_Menu_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Menu_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Menu_Image_Button.Location = New System.Drawing.Point(188, 21)
        Me.Friend_Color_Menu_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Menu_Image_Button.Name = "Friend_Color_Menu_Image_Button"
        Me.Friend_Color_Menu_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Menu_Image_Button.TabIndex = 64
        Me.Friend_Color_Menu_Image_Button.TabStop = False
        Me.Friend_Color_Menu_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Menu_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Sub_Color_Menu
        '
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Controls.Add(Me.Friend_Color_Menu_Reset_Button)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Controls.Add(Me.Friend_Color_Menu_Update_Button)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Location = New System.Drawing.Point(7, 16)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Name = "Friend_Color_GroupBox_Sub_Color_Menu"
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Size = New System.Drawing.Size(174, 50)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.TabIndex = 59
        Me.Friend_Color_GroupBox_Sub_Color_Menu.TabStop = False
        Me.Friend_Color_GroupBox_Sub_Color_Menu.Text = "＜メニューカラー＞"
        '
        'Friend_Color_Menu_Reset_Button
        '
        Me.Friend_Color_Menu_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Menu_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Menu_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Menu_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Menu_Reset_Button.Location = New System.Drawing.Point(90, 14)
        Me.Friend_Color_Menu_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Menu_Reset_Button.Name = "Friend_Color_Menu_Reset_Button"
        Me.Friend_Color_Menu_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Menu_Reset_Button.TabIndex = 11
        Me.Friend_Color_Menu_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Menu_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Menu_Update_Button
        '
        Me.Friend_Color_Menu_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Menu_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Menu_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Menu_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Menu_Update_Button.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Color_Menu_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Menu_Update_Button.Name = "Friend_Color_Menu_Update_Button"
        Me.Friend_Color_Menu_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Menu_Update_Button.TabIndex = 10
        Me.Friend_Color_Menu_Update_Button.Text = "編集"
        Me.Friend_Color_Menu_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Shcat_Image_Button
        '
        Me.Friend_Color_Shcat_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Shcat_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Shcat_Image_Button.Location = New System.Drawing.Point(189, 131)
        Me.Friend_Color_Shcat_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Shcat_Image_Button.Name = "Friend_Color_Shcat_Image_Button"
        Me.Friend_Color_Shcat_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Shcat_Image_Button.TabIndex = 65
        Me.Friend_Color_Shcat_Image_Button.TabStop = False
        Me.Friend_Color_Shcat_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Shcat_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Short
        '
        Me.Friend_Color_GroupBox_Color_Short.Controls.Add(Me.Friend_Color_Shcat_Reset_Button)
        Me.Friend_Color_GroupBox_Color_Short.Controls.Add(Me.Friend_Color_Shcat_Update_Button)
        Me.Friend_Color_GroupBox_Color_Short.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Color_Short.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Short.Location = New System.Drawing.Point(6, 126)
        Me.Friend_Color_GroupBox_Color_Short.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Short.Name = "Friend_Color_GroupBox_Color_Short"
        Me.Friend_Color_GroupBox_Color_Short.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Short.Size = New System.Drawing.Size(175, 50)
        Me.Friend_Color_GroupBox_Color_Short.TabIndex = 60
        Me.Friend_Color_GroupBox_Color_Short.TabStop = False
        Me.Friend_Color_GroupBox_Color_Short.Text = "＜ショートカットインデックス＞"
        '
        'Friend_Color_Shcat_Reset_Button
        '
        Me.Friend_Color_Shcat_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Shcat_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Shcat_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Shcat_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Shcat_Reset_Button.Location = New System.Drawing.Point(90, 14)
        Me.Friend_Color_Shcat_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Shcat_Reset_Button.Name = "Friend_Color_Shcat_Reset_Button"
        Me.Friend_Color_Shcat_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Shcat_Reset_Button.TabIndex = 13
        Me.Friend_Color_Shcat_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Shcat_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Shcat_Update_Button
        '
        Me.Friend_Color_Shcat_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Shcat_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Shcat_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Shcat_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Shcat_Update_Button.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Color_Shcat_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Shcat_Update_Button.Name = "Friend_Color_Shcat_Update_Button"
        Me.Friend_Color_Shcat_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Shcat_Update_Button.TabIndex = 12
        Me.Friend_Color_Shcat_Update_Button.Text = "編集"
        Me.Friend_Color_Shcat_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Index
        '
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_Shcat_Image_Button)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_Index_Hold_Image_Button)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_Index_Delete_Image_Button)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_GroupBox_Color_Short)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_Index_Select_Image_Button)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_Index_File_Image_Button)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_GroupBox_Color_Hold)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_GroupBox_Color_Delete)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_Index_Folder_Image_Button)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_GroupBox_Color_Select)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_GroupBox_Color_File)
        Me.Friend_Color_GroupBox_Color_Index.Controls.Add(Me.Friend_Color_GroupBox_Color_Folder)
        Me.Friend_Color_GroupBox_Color_Index.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_GroupBox_Color_Index.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Index.Location = New System.Drawing.Point(4, 246)
        Me.Friend_Color_GroupBox_Color_Index.Name = "Friend_Color_GroupBox_Color_Index"
        Me.Friend_Color_GroupBox_Color_Index.Size = New System.Drawing.Size(357, 352)
        Me.Friend_Color_GroupBox_Color_Index.TabIndex = 13
        Me.Friend_Color_GroupBox_Color_Index.TabStop = False
        Me.Friend_Color_GroupBox_Color_Index.Text = "＜インデックカラー＞"
        '
        'Friend_Color_Index_Hold_Image_Button
        '
        Me.Friend_Color_Index_Hold_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Index_Hold_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Hold_Image_Button.Location = New System.Drawing.Point(190, 299)
        Me.Friend_Color_Index_Hold_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Hold_Image_Button.Name = "Friend_Color_Index_Hold_Image_Button"
        Me.Friend_Color_Index_Hold_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Index_Hold_Image_Button.TabIndex = 67
        Me.Friend_Color_Index_Hold_Image_Button.TabStop = False
        Me.Friend_Color_Index_Hold_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Index_Hold_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Delete_Image_Button
        '
        Me.Friend_Color_Index_Delete_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Index_Delete_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Delete_Image_Button.Location = New System.Drawing.Point(190, 244)
        Me.Friend_Color_Index_Delete_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Delete_Image_Button.Name = "Friend_Color_Index_Delete_Image_Button"
        Me.Friend_Color_Index_Delete_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Index_Delete_Image_Button.TabIndex = 66
        Me.Friend_Color_Index_Delete_Image_Button.TabStop = False
        Me.Friend_Color_Index_Delete_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Index_Delete_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Select_Image_Button
        '
        Me.Friend_Color_Index_Select_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Index_Select_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Select_Image_Button.Location = New System.Drawing.Point(190, 187)
        Me.Friend_Color_Index_Select_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Select_Image_Button.Name = "Friend_Color_Index_Select_Image_Button"
        Me.Friend_Color_Index_Select_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Index_Select_Image_Button.TabIndex = 65
        Me.Friend_Color_Index_Select_Image_Button.TabStop = False
        Me.Friend_Color_Index_Select_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Index_Select_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_File_Image_Button
        '
        Me.Friend_Color_Index_File_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Index_File_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_File_Image_Button.Location = New System.Drawing.Point(190, 75)
        Me.Friend_Color_Index_File_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_File_Image_Button.Name = "Friend_Color_Index_File_Image_Button"
        Me.Friend_Color_Index_File_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Index_File_Image_Button.TabIndex = 64
        Me.Friend_Color_Index_File_Image_Button.TabStop = False
        Me.Friend_Color_Index_File_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Index_File_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Hold
        '
        Me.Friend_Color_GroupBox_Color_Hold.Controls.Add(Me.Friend_Color_Index_Hold_Reset_Button)
        Me.Friend_Color_GroupBox_Color_Hold.Controls.Add(Me.Friend_Color_Index_Hold_Update_Button)
        Me.Friend_Color_GroupBox_Color_Hold.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Color_Hold.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Hold.Location = New System.Drawing.Point(6, 294)
        Me.Friend_Color_GroupBox_Color_Hold.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Hold.Name = "Friend_Color_GroupBox_Color_Hold"
        Me.Friend_Color_GroupBox_Color_Hold.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Hold.Size = New System.Drawing.Size(175, 50)
        Me.Friend_Color_GroupBox_Color_Hold.TabIndex = 5
        Me.Friend_Color_GroupBox_Color_Hold.TabStop = False
        Me.Friend_Color_GroupBox_Color_Hold.Text = "＜Ｈｏｌｄインデックス＞"
        '
        'Friend_Color_Index_Hold_Reset_Button
        '
        Me.Friend_Color_Index_Hold_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Hold_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Hold_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Hold_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Hold_Reset_Button.Location = New System.Drawing.Point(91, 14)
        Me.Friend_Color_Index_Hold_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Hold_Reset_Button.Name = "Friend_Color_Index_Hold_Reset_Button"
        Me.Friend_Color_Index_Hold_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Hold_Reset_Button.TabIndex = 25
        Me.Friend_Color_Index_Hold_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Index_Hold_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Hold_Update_Button
        '
        Me.Friend_Color_Index_Hold_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Hold_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Hold_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Hold_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Hold_Update_Button.Location = New System.Drawing.Point(13, 14)
        Me.Friend_Color_Index_Hold_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Hold_Update_Button.Name = "Friend_Color_Index_Hold_Update_Button"
        Me.Friend_Color_Index_Hold_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Hold_Update_Button.TabIndex = 24
        Me.Friend_Color_Index_Hold_Update_Button.Text = "編集"
        Me.Friend_Color_Index_Hold_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Delete
        '
        Me.Friend_Color_GroupBox_Color_Delete.Controls.Add(Me.Friend_Color_Index_Delete_Reset_Button)
        Me.Friend_Color_GroupBox_Color_Delete.Controls.Add(Me.Friend_Color_Index_Delete_Update_Button)
        Me.Friend_Color_GroupBox_Color_Delete.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Color_Delete.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Delete.Location = New System.Drawing.Point(6, 239)
        Me.Friend_Color_GroupBox_Color_Delete.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Delete.Name = "Friend_Color_GroupBox_Color_Delete"
        Me.Friend_Color_GroupBox_Color_Delete.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Delete.Size = New System.Drawing.Size(175, 50)
        Me.Friend_Color_GroupBox_Color_Delete.TabIndex = 4
        Me.Friend_Color_GroupBox_Color_Delete.TabStop = False
        Me.Friend_Color_GroupBox_Color_Delete.Text = "＜Ｄｅｌｅｔｅインデックス＞"
        '
        'Friend_Color_Index_Delete_Reset_Button
        '
        Me.Friend_Color_Index_Delete_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Delete_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Delete_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Delete_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Delete_Reset_Button.Location = New System.Drawing.Point(91, 14)
        Me.Friend_Color_Index_Delete_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Delete_Reset_Button.Name = "Friend_Color_Index_Delete_Reset_Button"
        Me.Friend_Color_Index_Delete_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Delete_Reset_Button.TabIndex = 23
        Me.Friend_Color_Index_Delete_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Index_Delete_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Delete_Update_Button
        '
        Me.Friend_Color_Index_Delete_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Delete_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Delete_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Delete_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Delete_Update_Button.Location = New System.Drawing.Point(13, 14)
        Me.Friend_Color_Index_Delete_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Delete_Update_Button.Name = "Friend_Color_Index_Delete_Update_Button"
        Me.Friend_Color_Index_Delete_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Delete_Update_Button.TabIndex = 22
        Me.Friend_Color_Index_Delete_Update_Button.Text = "編集"
        Me.Friend_Color_Index_Delete_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Folder_Image_Button
        '
        Me.Friend_Color_Index_Folder_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Index_Folder_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Folder_Image_Button.Location = New System.Drawing.Point(190, 19)
        Me.Friend_Color_Index_Folder_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Folder_Image_Button.Name = "Friend_Color_Index_Folder_Image_Button"
        Me.Friend_Color_Index_Folder_Image_Button.Size = New System.Drawing.Size(160, 46)
        Me.Friend_Color_Index_Folder_Image_Button.TabIndex = 61
        Me.Friend_Color_Index_Folder_Image_Button.TabStop = False
        Me.Friend_Color_Index_Folder_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Index_Folder_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Select
        '
        Me.Friend_Color_GroupBox_Color_Select.Controls.Add(Me.Friend_Color_Index_Select_Reset_Button)
        Me.Friend_Color_GroupBox_Color_Select.Controls.Add(Me.Friend_Color_Index_Select_Update_Button)
        Me.Friend_Color_GroupBox_Color_Select.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Color_Select.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Select.Location = New System.Drawing.Point(6, 182)
        Me.Friend_Color_GroupBox_Color_Select.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Select.Name = "Friend_Color_GroupBox_Color_Select"
        Me.Friend_Color_GroupBox_Color_Select.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Select.Size = New System.Drawing.Size(175, 50)
        Me.Friend_Color_GroupBox_Color_Select.TabIndex = 3
        Me.Friend_Color_GroupBox_Color_Select.TabStop = False
        Me.Friend_Color_GroupBox_Color_Select.Text = "＜Ｓｅｌｅｃｔインデックス＞"
        '
        'Friend_Color_Index_Select_Reset_Button
        '
        Me.Friend_Color_Index_Select_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Select_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Select_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Select_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Select_Reset_Button.Location = New System.Drawing.Point(90, 14)
        Me.Friend_Color_Index_Select_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Select_Reset_Button.Name = "Friend_Color_Index_Select_Reset_Button"
        Me.Friend_Color_Index_Select_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Select_Reset_Button.TabIndex = 21
        Me.Friend_Color_Index_Select_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Index_Select_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Select_Update_Button
        '
        Me.Friend_Color_Index_Select_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Select_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Select_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Select_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Select_Update_Button.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Color_Index_Select_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Select_Update_Button.Name = "Friend_Color_Index_Select_Update_Button"
        Me.Friend_Color_Index_Select_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Select_Update_Button.TabIndex = 20
        Me.Friend_Color_Index_Select_Update_Button.Text = "編集"
        Me.Friend_Color_Index_Select_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_File
        '
        Me.Friend_Color_GroupBox_Color_File.Controls.Add(Me.Friend_Color_Index_File_Reset_Button)
        Me.Friend_Color_GroupBox_Color_File.Controls.Add(Me.Friend_Color_Index_File_Update_Button)
        Me.Friend_Color_GroupBox_Color_File.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Color_File.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_File.Location = New System.Drawing.Point(6, 70)
        Me.Friend_Color_GroupBox_Color_File.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_File.Name = "Friend_Color_GroupBox_Color_File"
        Me.Friend_Color_GroupBox_Color_File.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_File.Size = New System.Drawing.Size(175, 50)
        Me.Friend_Color_GroupBox_Color_File.TabIndex = 2
        Me.Friend_Color_GroupBox_Color_File.TabStop = False
        Me.Friend_Color_GroupBox_Color_File.Text = "＜Ｆｉｌｅインデックス＞"
        '
        'Friend_Color_Index_File_Reset_Button
        '
        Me.Friend_Color_Index_File_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_File_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_File_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_File_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_File_Reset_Button.Location = New System.Drawing.Point(90, 14)
        Me.Friend_Color_Index_File_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_File_Reset_Button.Name = "Friend_Color_Index_File_Reset_Button"
        Me.Friend_Color_Index_File_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_File_Reset_Button.TabIndex = 19
        Me.Friend_Color_Index_File_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Index_File_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_File_Update_Button
        '
        Me.Friend_Color_Index_File_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_File_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_File_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_File_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_File_Update_Button.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Color_Index_File_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_File_Update_Button.Name = "Friend_Color_Index_File_Update_Button"
        Me.Friend_Color_Index_File_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_File_Update_Button.TabIndex = 18
        Me.Friend_Color_Index_File_Update_Button.Text = "編集"
        Me.Friend_Color_Index_File_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Folder
        '
        Me.Friend_Color_GroupBox_Color_Folder.Controls.Add(Me.Friend_Color_Index_Folder_Reset_Button)
        Me.Friend_Color_GroupBox_Color_Folder.Controls.Add(Me.Friend_Color_Index_Folder_Update_Button)
        Me.Friend_Color_GroupBox_Color_Folder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Friend_Color_GroupBox_Color_Folder.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Folder.Location = New System.Drawing.Point(6, 14)
        Me.Friend_Color_GroupBox_Color_Folder.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Folder.Name = "Friend_Color_GroupBox_Color_Folder"
        Me.Friend_Color_GroupBox_Color_Folder.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Folder.Size = New System.Drawing.Size(176, 50)
        Me.Friend_Color_GroupBox_Color_Folder.TabIndex = 1
        Me.Friend_Color_GroupBox_Color_Folder.TabStop = False
        Me.Friend_Color_GroupBox_Color_Folder.Text = "＜Ｆｏｌｄｅｒインデックス＞"
        '
        'Friend_Color_Index_Folder_Reset_Button
        '
        Me.Friend_Color_Index_Folder_Reset_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Folder_Reset_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Folder_Reset_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Folder_Reset_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Folder_Reset_Button.Location = New System.Drawing.Point(90, 14)
        Me.Friend_Color_Index_Folder_Reset_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Folder_Reset_Button.Name = "Friend_Color_Index_Folder_Reset_Button"
        Me.Friend_Color_Index_Folder_Reset_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Folder_Reset_Button.TabIndex = 17
        Me.Friend_Color_Index_Folder_Reset_Button.Text = "元に戻す"
        Me.Friend_Color_Index_Folder_Reset_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Index_Folder_Update_Button
        '
        Me.Friend_Color_Index_Folder_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Index_Folder_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Index_Folder_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Index_Folder_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Index_Folder_Update_Button.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Color_Index_Folder_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Index_Folder_Update_Button.Name = "Friend_Color_Index_Folder_Update_Button"
        Me.Friend_Color_Index_Folder_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Index_Folder_Update_Button.TabIndex = 16
        Me.Friend_Color_Index_Folder_Update_Button.Text = "編集"
        Me.Friend_Color_Index_Folder_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Color_Form
        '
        Me.Friend_Color_GroupBox_Color_Form.Controls.Add(Me.Friend_Color_Form_Update_Button)
        Me.Friend_Color_GroupBox_Color_Form.Controls.Add(Me.Friend_Color_Form_Image_Button)
        Me.Friend_Color_GroupBox_Color_Form.Controls.Add(Me.Friend_Color_GroupBox_Fome_Color)
        Me.Friend_Color_GroupBox_Color_Form.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_GroupBox_Color_Form.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Color_Form.Location = New System.Drawing.Point(6, 27)
        Me.Friend_Color_GroupBox_Color_Form.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Form.Name = "Friend_Color_GroupBox_Color_Form"
        Me.Friend_Color_GroupBox_Color_Form.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Color_Form.Size = New System.Drawing.Size(357, 132)
        Me.Friend_Color_GroupBox_Color_Form.TabIndex = 11
        Me.Friend_Color_GroupBox_Color_Form.TabStop = False
        Me.Friend_Color_GroupBox_Color_Form.Text = "フォームカラー"
        '
        'Friend_Color_Form_Update_Button
        '
        Me.Friend_Color_Form_Update_Button.BackColor = System.Drawing.Color.MistyRose
        Me.Friend_Color_Form_Update_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Color_Form_Update_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Form_Update_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Form_Update_Button.Location = New System.Drawing.Point(234, 93)
        Me.Friend_Color_Form_Update_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Form_Update_Button.Name = "Friend_Color_Form_Update_Button"
        Me.Friend_Color_Form_Update_Button.Size = New System.Drawing.Size(73, 30)
        Me.Friend_Color_Form_Update_Button.TabIndex = 9
        Me.Friend_Color_Form_Update_Button.Text = "編集"
        Me.Friend_Color_Form_Update_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Form_Image_Button
        '
        Me.Friend_Color_Form_Image_Button.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Color_Form_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Form_Image_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_Form_Image_Button.Location = New System.Drawing.Point(190, 22)
        Me.Friend_Color_Form_Image_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Form_Image_Button.Name = "Friend_Color_Form_Image_Button"
        Me.Friend_Color_Form_Image_Button.Size = New System.Drawing.Size(160, 64)
        Me.Friend_Color_Form_Image_Button.TabIndex = 56
        Me.Friend_Color_Form_Image_Button.TabStop = False
        Me.Friend_Color_Form_Image_Button.Text = "<カラーイメージ＞"
        Me.Friend_Color_Form_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_GroupBox_Fome_Color
        '
        Me.Friend_Color_GroupBox_Fome_Color.Controls.Add(Me.Friend_Back_RadioButton_その他)
        Me.Friend_Color_GroupBox_Fome_Color.Controls.Add(Me.Friend_Back_RadioButton_Navy)
        Me.Friend_Color_GroupBox_Fome_Color.Controls.Add(Me.Friend_Back_RadioButton_Dimgray)
        Me.Friend_Color_GroupBox_Fome_Color.Controls.Add(Me.Friend_Back_RadioButton_Indigo)
        Me.Friend_Color_GroupBox_Fome_Color.Controls.Add(Me.Friend_Back_RadioButton_Purple)
        Me.Friend_Color_GroupBox_Fome_Color.Controls.Add(Me.Panel3)
        Me.Friend_Color_GroupBox_Fome_Color.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_GroupBox_Fome_Color.ForeColor = System.Drawing.Color.White
        Me.Friend_Color_GroupBox_Fome_Color.Location = New System.Drawing.Point(8, 17)
        Me.Friend_Color_GroupBox_Fome_Color.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Fome_Color.Name = "Friend_Color_GroupBox_Fome_Color"
        Me.Friend_Color_GroupBox_Fome_Color.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_GroupBox_Fome_Color.Size = New System.Drawing.Size(166, 106)
        Me.Friend_Color_GroupBox_Fome_Color.TabIndex = 0
        Me.Friend_Color_GroupBox_Fome_Color.TabStop = False
        Me.Friend_Color_GroupBox_Fome_Color.Text = "＜フォームカラー＞"
        '
        'Friend_Back_RadioButton_その他
        '
        Me.Friend_Back_RadioButton_その他.AutoSize = True
        Me.Friend_Back_RadioButton_その他.Location = New System.Drawing.Point(8, 83)
        Me.Friend_Back_RadioButton_その他.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Back_RadioButton_その他.Name = "Friend_Back_RadioButton_その他"
        Me.Friend_Back_RadioButton_その他.Size = New System.Drawing.Size(57, 16)
        Me.Friend_Back_RadioButton_その他.TabIndex = 8
        Me.Friend_Back_RadioButton_その他.TabStop = True
        Me.Friend_Back_RadioButton_その他.Text = "その他"
        Me.Friend_Back_RadioButton_その他.UseVisualStyleBackColor = True
        '
        'Friend_Back_RadioButton_Navy
        '
        Me.Friend_Back_RadioButton_Navy.AutoSize = True
        Me.Friend_Back_RadioButton_Navy.Location = New System.Drawing.Point(8, 65)
        Me.Friend_Back_RadioButton_Navy.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Back_RadioButton_Navy.Name = "Friend_Back_RadioButton_Navy"
        Me.Friend_Back_RadioButton_Navy.Size = New System.Drawing.Size(72, 16)
        Me.Friend_Back_RadioButton_Navy.TabIndex = 7
        Me.Friend_Back_RadioButton_Navy.TabStop = True
        Me.Friend_Back_RadioButton_Navy.Text = "68 Navy"
        Me.Friend_Back_RadioButton_Navy.UseVisualStyleBackColor = True
        '
        'Friend_Back_RadioButton_Dimgray
        '
        Me.Friend_Back_RadioButton_Dimgray.AutoSize = True
        Me.Friend_Back_RadioButton_Dimgray.Location = New System.Drawing.Point(9, 15)
        Me.Friend_Back_RadioButton_Dimgray.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Back_RadioButton_Dimgray.Name = "Friend_Back_RadioButton_Dimgray"
        Me.Friend_Back_RadioButton_Dimgray.Size = New System.Drawing.Size(91, 16)
        Me.Friend_Back_RadioButton_Dimgray.TabIndex = 4
        Me.Friend_Back_RadioButton_Dimgray.TabStop = True
        Me.Friend_Back_RadioButton_Dimgray.Text = "40 Dimgray"
        Me.Friend_Back_RadioButton_Dimgray.UseVisualStyleBackColor = True
        '
        'Friend_Back_RadioButton_Indigo
        '
        Me.Friend_Back_RadioButton_Indigo.AutoSize = True
        Me.Friend_Back_RadioButton_Indigo.Location = New System.Drawing.Point(9, 31)
        Me.Friend_Back_RadioButton_Indigo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Back_RadioButton_Indigo.Name = "Friend_Back_RadioButton_Indigo"
        Me.Friend_Back_RadioButton_Indigo.Size = New System.Drawing.Size(78, 16)
        Me.Friend_Back_RadioButton_Indigo.TabIndex = 5
        Me.Friend_Back_RadioButton_Indigo.TabStop = True
        Me.Friend_Back_RadioButton_Indigo.Text = "49 Indigo"
        Me.Friend_Back_RadioButton_Indigo.UseVisualStyleBackColor = True
        '
        'Friend_Back_RadioButton_Purple
        '
        Me.Friend_Back_RadioButton_Purple.AutoSize = True
        Me.Friend_Back_RadioButton_Purple.Location = New System.Drawing.Point(9, 47)
        Me.Friend_Back_RadioButton_Purple.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Back_RadioButton_Purple.Name = "Friend_Back_RadioButton_Purple"
        Me.Friend_Back_RadioButton_Purple.Size = New System.Drawing.Size(69, 16)
        Me.Friend_Back_RadioButton_Purple.TabIndex = 6
        Me.Friend_Back_RadioButton_Purple.TabStop = True
        Me.Friend_Back_RadioButton_Purple.Text = "7 Black"
        Me.Friend_Back_RadioButton_Purple.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(4, 15)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(158, 88)
        Me.Panel3.TabIndex = 9
        '
        'Friend_Menu_閉じる_Button
        '
        Me.Friend_Menu_閉じる_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Menu_閉じる_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Menu_閉じる_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_閉じる_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_閉じる_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Menu_閉じる_Button.Location = New System.Drawing.Point(230, 0)
        Me.Friend_Menu_閉じる_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_閉じる_Button.Name = "Friend_Menu_閉じる_Button"
        Me.Friend_Menu_閉じる_Button.Size = New System.Drawing.Size(68, 26)
        Me.Friend_Menu_閉じる_Button.TabIndex = 9
        Me.Friend_Menu_閉じる_Button.Text = "Cancel"
        Me.Friend_Menu_閉じる_Button.UseVisualStyleBackColor = False
        '
        'Friend_Menu_Title_Label
        '
        Me.Friend_Menu_Title_Label.AutoSize = True
        Me.Friend_Menu_Title_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Title_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Title_Label.Location = New System.Drawing.Point(3, 8)
        Me.Friend_Menu_Title_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Friend_Menu_Title_Label.Name = "Friend_Menu_Title_Label"
        Me.Friend_Menu_Title_Label.Size = New System.Drawing.Size(160, 13)
        Me.Friend_Menu_Title_Label.TabIndex = 7
        Me.Friend_Menu_Title_Label.Text = "＜カラーオプションの設定＞"
        '
        'Friend_Color_Form_Hdr_Panel
        '
        Me.Friend_Color_Form_Hdr_Panel.Controls.Add(Me.Friend_Menu_初期設定_Button)
        Me.Friend_Color_Form_Hdr_Panel.Controls.Add(Me.Friend_Menu_閉じる_Button)
        Me.Friend_Color_Form_Hdr_Panel.Controls.Add(Me.Friend_Menu_反映_Button)
        Me.Friend_Color_Form_Hdr_Panel.Controls.Add(Me.Friend_Menu_Title_Label)
        Me.Friend_Color_Form_Hdr_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Color_Form_Hdr_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Color_Form_Hdr_Panel.Name = "Friend_Color_Form_Hdr_Panel"
        Me.Friend_Color_Form_Hdr_Panel.Size = New System.Drawing.Size(366, 26)
        Me.Friend_Color_Form_Hdr_Panel.TabIndex = 14
        '
        'Friend_Option_Color_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(366, 604)
        Me.Controls.Add(Me.Friend_Color_Form_Hdr_Panel)
        Me.Controls.Add(Me.Friend_Color_GroupBox_Color_Menu)
        Me.Controls.Add(Me.Friend_Color_GroupBox_Color_Index)
        Me.Controls.Add(Me.Friend_Color_GroupBox_Color_Form)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Option_Color_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Option_Color_Form"
        Me.Friend_Color_GroupBox_Color_Menu.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Sub_Color_Menu.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Short.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Index.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Hold.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Delete.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Select.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_File.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Folder.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Color_Form.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Fome_Color.ResumeLayout(False)
        Me.Friend_Color_GroupBox_Fome_Color.PerformLayout()
        Me.Friend_Color_Form_Hdr_Panel.ResumeLayout(False)
        Me.Friend_Color_Form_Hdr_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
