Partial Class Friend_Option_Form
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Option_Form))
        Me.Friend_Option_GroupBox_Menu_Quit = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Quite_右下_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_Quite_左下_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_Quite_左上_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_Quite_右上_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Menu_Msg = New System.Windows.Forms.GroupBox()
        Me.Friend_Menu_Start_Ended_Msg_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_Start_Ended_Form_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Menu_Timer = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Sub_Open_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Menu_Open_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Option_GroupBox_Menu_Disply = New System.Windows.Forms.GroupBox()
        Me.Friend_Menu_Index_Menu_Open_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_Index_Button_Clck_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Menu_Atach = New System.Windows.Forms.GroupBox()
        Me.Friend_Menu_Knock_2_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_Knock_1_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Index_2_Index_Timer = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Auto_Mode_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Friend_Index_Close_Check_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Friend_Index_Open_Use_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Mente_Fuka_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Index_Comment_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Option_GroupBox_Index_2_W_Size = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Width_Many_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Width_Auto_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Width_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Option_GroupBox_Index_2_H_Size = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Height_X_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Height_S_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Height_M_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Height_L_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Index_2_Index_Mode = New System.Windows.Forms.GroupBox()
        Me.Friend_Option_GroupBox_Index_2_ALL_Update = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_ALL_Update_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Index_Lin_Dir_File_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Lin_File_Dir_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Lin_Path_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Index_2_Font = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Font_100_X_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Friend_Index_Font_100_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Font_095_X_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_095_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Font_090_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Font_090_X_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_100_M_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_100_L_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_100_S_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_095_M_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_095_L_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_095_S_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Friend_Index_Font_090_M_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_090_L_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Index_Font_090_S_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Option_GroupBox_Index_1_Windows = New System.Windows.Forms.GroupBox()
        Me.Friend_Windows_CheckBox_Videos = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_StartUp = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_File_System = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_ProgramFiles = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Sendto = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Start = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Pictures = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Music = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Tools = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Application = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Documents = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Favorites = New System.Windows.Forms.CheckBox()
        Me.Friend_Windows_CheckBox_Desktop = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Friend_Index_Windows_File_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Option_Unused_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Friend_Option_GroupBox_Unused_Index_Mode = New System.Windows.Forms.GroupBox()
        Me.Friend_Unused_Index_Close_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Open_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Unused_Index_Color = New System.Windows.Forms.GroupBox()
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Color_RadioButton_Peru = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Color_RadioButton_Navy = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Color_RadioButton_Maroon = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Color_RadioButton_Indigo = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Unused_Index_Icon = New System.Windows.Forms.GroupBox()
        Me.Friend_Unused_Index_Icon_004_Button = New System.Windows.Forms.Button()
        Me.Friend_Unused_Index_Icon_003_Button = New System.Windows.Forms.Button()
        Me.Friend_Unused_Index_Icon_002_Button = New System.Windows.Forms.Button()
        Me.Friend_Unused_Index_Icon_001_Button = New System.Windows.Forms.Button()
        Me.Friend_Unused_Index_Icon_No_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Icon_Yes_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Unused_Index_Text = New System.Windows.Forms.GroupBox()
        Me.Friend_Unused_Index_Center_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Left_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_GroupBox_Unused_Index_Image = New System.Windows.Forms.GroupBox()
        Me.Friend_Unused_Index_Image_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Unused_Index_Button = New System.Windows.Forms.Button()
        Me.Friend_Unused_Index_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Option_GroupBox_Unused_Index_Size = New System.Windows.Forms.GroupBox()
        Me.Friend_Unused_Index_Size_X_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Size_S_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Size_M_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Unused_Index_Size_L_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Friend_Unused_Index_Size_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Fruend_Option_Form_Menu_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_Unused_Button = New System.Windows.Forms.Button()
        Me.Fruend_Option_Form_Menu_03_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_Index_2_Button = New System.Windows.Forms.Button()
        Me.Fruend_Option_Form_Menu_02_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_Index_1_Button = New System.Windows.Forms.Button()
        Me.Fruend_Option_Form_Menu_01_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_Menu_Button = New System.Windows.Forms.Button()
        Me.Friend_Option_Menu_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Friend_Option_Index_1_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_GroupBox_Index_1 = New System.Windows.Forms.GroupBox()
        Me.Friend_Option_GroupBox_Index_1_History = New System.Windows.Forms.GroupBox()
        Me.Friend_Option_History_Label = New System.Windows.Forms.Label()
        Me.Friend_Option_History_Entry_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Option_History_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Option_GroupBox_Index_1_Page_Mode = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Friend_Index_Group_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Page_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Option_Lin_Label1 = New System.Windows.Forms.Label()
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Friend_Option_Friend_Shortcut_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Option_Index_2_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_GroupBox_Index_2 = New System.Windows.Forms.GroupBox()
        Me.Friend_Option_Unused_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_Menu_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Option_HDR_Panel = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Friend_Menu_Option_Close_Button = New System.Windows.Forms.Button()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Option_GroupBox_Menu_Quit.SuspendLayout()
        Me.Friend_Option_GroupBox_Menu_Msg.SuspendLayout()
        Me.Friend_Option_GroupBox_Menu_Timer.SuspendLayout()
        CType(Me.Friend_Menu_Short_Msg_OpenNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Menu_Sub_Open_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Menu_Open_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Option_GroupBox_Menu_Disply.SuspendLayout()
        Me.Friend_Option_GroupBox_Menu_Atach.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.SuspendLayout()
        CType(Me.Friend_Index_Close_Check_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Open_Use_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Option_GroupBox_Index_2_W_Size.SuspendLayout()
        CType(Me.Friend_Index_Width_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Option_GroupBox_Index_2_H_Size.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_2_Font.SuspendLayout()
        CType(Me.Friend_Index_Font_100_X_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_095_X_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_090_X_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_100_M_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_100_L_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_100_S_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_095_M_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_095_L_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_095_S_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_090_M_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_090_L_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Index_Font_090_S_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Option_GroupBox_Index_1_Windows.SuspendLayout()
        Me.Friend_Option_Unused_GroupBox.SuspendLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Mode.SuspendLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Color.SuspendLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Icon.SuspendLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Text.SuspendLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Image.SuspendLayout()
        Me.Friend_Unused_Index_Image_Panel.SuspendLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Size.SuspendLayout()
        CType(Me.Friend_Unused_Index_Size_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Fruend_Option_Form_Menu_Panel.SuspendLayout()
        Me.Friend_Option_Menu_GroupBox.SuspendLayout()
        Me.Friend_Option_Index_1_Panel.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_1.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_1_History.SuspendLayout()
        CType(Me.Friend_Option_History_Entry_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.SuspendLayout()
        Me.Friend_Option_Index_2_Panel.SuspendLayout()
        Me.Friend_Option_GroupBox_Index_2.SuspendLayout()
        Me.Friend_Option_Unused_Panel.SuspendLayout()
        Me.Friend_Option_Menu_Panel.SuspendLayout()
        Me.Friend_Option_HDR_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Option_GroupBox_Menu_Quit
        '
        Me.Friend_Option_GroupBox_Menu_Quit.Controls.Add(Me.Label2)
        Me.Friend_Option_GroupBox_Menu_Quit.Controls.Add(Me.Friend_Menu_Quite_右下_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Quit.Controls.Add(Me.Friend_Menu_Quite_左下_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Quit.Controls.Add(Me.Friend_Menu_Quite_左上_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Quit.Controls.Add(Me.Friend_Menu_Quite_右上_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Quit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Menu_Quit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Option_GroupBox_Menu_Quit.Location = New System.Drawing.Point(6, 326)
        Me.Friend_Option_GroupBox_Menu_Quit.Name = "Friend_Option_GroupBox_Menu_Quit"
        Me.Friend_Option_GroupBox_Menu_Quit.Size = New System.Drawing.Size(391, 50)
        Me.Friend_Option_GroupBox_Menu_Quit.TabIndex = 22
        Me.Friend_Option_GroupBox_Menu_Quit.TabStop = False
        Me.Friend_Option_GroupBox_Menu_Quit.Text = "＜Quitアイコンの表示＞"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(16, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(283, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "「Quit」モード時に表示するアイコンの表示位置を設定"
        '
        'Friend_Menu_Quite_右下_RadioButton
        '
        Me.Friend_Menu_Quite_右下_RadioButton.AutoSize = True
        Me.Friend_Menu_Quite_右下_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Quite_右下_RadioButton.Location = New System.Drawing.Point(242, 14)
        Me.Friend_Menu_Quite_右下_RadioButton.Name = "Friend_Menu_Quite_右下_RadioButton"
        Me.Friend_Menu_Quite_右下_RadioButton.Size = New System.Drawing.Size(75, 16)
        Me.Friend_Menu_Quite_右下_RadioButton.TabIndex = 7
        Me.Friend_Menu_Quite_右下_RadioButton.TabStop = True
        Me.Friend_Menu_Quite_右下_RadioButton.Text = "画面右下"
        Me.Friend_Menu_Quite_右下_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Quite_左下_RadioButton
        '
        Me.Friend_Menu_Quite_左下_RadioButton.AutoSize = True
        Me.Friend_Menu_Quite_左下_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Quite_左下_RadioButton.Location = New System.Drawing.Point(89, 14)
        Me.Friend_Menu_Quite_左下_RadioButton.Name = "Friend_Menu_Quite_左下_RadioButton"
        Me.Friend_Menu_Quite_左下_RadioButton.Size = New System.Drawing.Size(75, 16)
        Me.Friend_Menu_Quite_左下_RadioButton.TabIndex = 6
        Me.Friend_Menu_Quite_左下_RadioButton.TabStop = True
        Me.Friend_Menu_Quite_左下_RadioButton.Text = "画面左下"
        Me.Friend_Menu_Quite_左下_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Quite_左上_RadioButton
        '
        Me.Friend_Menu_Quite_左上_RadioButton.AutoSize = True
        Me.Friend_Menu_Quite_左上_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Quite_左上_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Menu_Quite_左上_RadioButton.Name = "Friend_Menu_Quite_左上_RadioButton"
        Me.Friend_Menu_Quite_左上_RadioButton.Size = New System.Drawing.Size(75, 16)
        Me.Friend_Menu_Quite_左上_RadioButton.TabIndex = 5
        Me.Friend_Menu_Quite_左上_RadioButton.TabStop = True
        Me.Friend_Menu_Quite_左上_RadioButton.Text = "画面左上"
        Me.Friend_Menu_Quite_左上_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Quite_右上_RadioButton
        '
        Me.Friend_Menu_Quite_右上_RadioButton.AutoSize = True
        Me.Friend_Menu_Quite_右上_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Quite_右上_RadioButton.Location = New System.Drawing.Point(165, 14)
        Me.Friend_Menu_Quite_右上_RadioButton.Name = "Friend_Menu_Quite_右上_RadioButton"
        Me.Friend_Menu_Quite_右上_RadioButton.Size = New System.Drawing.Size(75, 16)
        Me.Friend_Menu_Quite_右上_RadioButton.TabIndex = 4
        Me.Friend_Menu_Quite_右上_RadioButton.TabStop = True
        Me.Friend_Menu_Quite_右上_RadioButton.Text = "画面右上"
        Me.Friend_Menu_Quite_右上_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Menu_Msg
        '
        Me.Friend_Option_GroupBox_Menu_Msg.Controls.Add(Me.Friend_Menu_Start_Ended_Msg_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Msg.Controls.Add(Me.Friend_Menu_Start_Ended_Form_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Msg.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Menu_Msg.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Menu_Msg.Location = New System.Drawing.Point(6, 271)
        Me.Friend_Option_GroupBox_Menu_Msg.Name = "Friend_Option_GroupBox_Menu_Msg"
        Me.Friend_Option_GroupBox_Menu_Msg.Size = New System.Drawing.Size(391, 51)
        Me.Friend_Option_GroupBox_Menu_Msg.TabIndex = 21
        Me.Friend_Option_GroupBox_Menu_Msg.TabStop = False
        Me.Friend_Option_GroupBox_Menu_Msg.Text = "＜開始・終了メッセージの表示＞"
        '
        'Friend_Menu_Start_Ended_Msg_RadioButton
        '
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.AutoSize = True
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.Location = New System.Drawing.Point(12, 30)
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.Name = "Friend_Menu_Start_Ended_Msg_RadioButton"
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.Size = New System.Drawing.Size(136, 16)
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.TabIndex = 8
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.TabStop = True
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.Text = "簡易メッセージの表示"
        Me.Friend_Menu_Start_Ended_Msg_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Start_Ended_Form_RadioButton
        '
        Me.Friend_Menu_Start_Ended_Form_RadioButton.AutoSize = True
        Me.Friend_Menu_Start_Ended_Form_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Menu_Start_Ended_Form_RadioButton.Name = "Friend_Menu_Start_Ended_Form_RadioButton"
        Me.Friend_Menu_Start_Ended_Form_RadioButton.Size = New System.Drawing.Size(209, 16)
        Me.Friend_Menu_Start_Ended_Form_RadioButton.TabIndex = 6
        Me.Friend_Menu_Start_Ended_Form_RadioButton.TabStop = True
        Me.Friend_Menu_Start_Ended_Form_RadioButton.Text = "開始・終了フォームメッセージの表示"
        Me.Friend_Menu_Start_Ended_Form_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Menu_Timer
        '
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Label8)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Label13)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Friend_Menu_Short_Msg_OpenNumericUpDown)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Label12)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Label4)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Label6)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Label5)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Friend_Menu_Sub_Open_NumericUpDown)
        Me.Friend_Option_GroupBox_Menu_Timer.Controls.Add(Me.Friend_Menu_Open_NumericUpDown)
        Me.Friend_Option_GroupBox_Menu_Timer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Menu_Timer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Option_GroupBox_Menu_Timer.Location = New System.Drawing.Point(6, 131)
        Me.Friend_Option_GroupBox_Menu_Timer.Name = "Friend_Option_GroupBox_Menu_Timer"
        Me.Friend_Option_GroupBox_Menu_Timer.Size = New System.Drawing.Size(391, 134)
        Me.Friend_Option_GroupBox_Menu_Timer.TabIndex = 20
        Me.Friend_Option_GroupBox_Menu_Timer.TabStop = False
        Me.Friend_Option_GroupBox_Menu_Timer.Text = "＜時間監視メニュー＞"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(10, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "（２）サブメニューの監視"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(64, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(230, 12)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "ショートメッセージの表示時間（2秒～30秒）"
        '
        'Friend_Menu_Short_Msg_OpenNumericUpDown
        '
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.Location = New System.Drawing.Point(10, 108)
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.Name = "Friend_Menu_Short_Msg_OpenNumericUpDown"
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.Size = New System.Drawing.Size(48, 19)
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.TabIndex = 11
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Menu_Short_Msg_OpenNumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(10, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(179, 12)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "（３）ショートメッセージの表示時間"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "（１）メニューの監視"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(65, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(235, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "サブメニューの選択監視時間（10秒～60秒）"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(65, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(228, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "メニューのアクション監視間隔（3秒～30秒）"
        '
        'Friend_Menu_Sub_Open_NumericUpDown
        '
        Me.Friend_Menu_Sub_Open_NumericUpDown.Location = New System.Drawing.Point(11, 69)
        Me.Friend_Menu_Sub_Open_NumericUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.Friend_Menu_Sub_Open_NumericUpDown.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Friend_Menu_Sub_Open_NumericUpDown.Name = "Friend_Menu_Sub_Open_NumericUpDown"
        Me.Friend_Menu_Sub_Open_NumericUpDown.Size = New System.Drawing.Size(48, 19)
        Me.Friend_Menu_Sub_Open_NumericUpDown.TabIndex = 3
        Me.Friend_Menu_Sub_Open_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Menu_Sub_Open_NumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Friend_Menu_Open_NumericUpDown
        '
        Me.Friend_Menu_Open_NumericUpDown.Location = New System.Drawing.Point(11, 29)
        Me.Friend_Menu_Open_NumericUpDown.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.Friend_Menu_Open_NumericUpDown.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.Friend_Menu_Open_NumericUpDown.Name = "Friend_Menu_Open_NumericUpDown"
        Me.Friend_Menu_Open_NumericUpDown.Size = New System.Drawing.Size(48, 19)
        Me.Friend_Menu_Open_NumericUpDown.TabIndex = 2
        Me.Friend_Menu_Open_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Menu_Open_NumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Friend_Option_GroupBox_Menu_Disply
        '
        Me.Friend_Option_GroupBox_Menu_Disply.Controls.Add(Me.Friend_Menu_Index_Menu_Open_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Disply.Controls.Add(Me.Friend_Menu_Index_Button_Clck_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Disply.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Menu_Disply.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Menu_Disply.Location = New System.Drawing.Point(6, 73)
        Me.Friend_Option_GroupBox_Menu_Disply.Name = "Friend_Option_GroupBox_Menu_Disply"
        Me.Friend_Option_GroupBox_Menu_Disply.Size = New System.Drawing.Size(391, 53)
        Me.Friend_Option_GroupBox_Menu_Disply.TabIndex = 19
        Me.Friend_Option_GroupBox_Menu_Disply.TabStop = False
        Me.Friend_Option_GroupBox_Menu_Disply.Text = "＜インデックスの表示＞"
        '
        'Friend_Menu_Index_Menu_Open_RadioButton
        '
        Me.Friend_Menu_Index_Menu_Open_RadioButton.AutoSize = True
        Me.Friend_Menu_Index_Menu_Open_RadioButton.Location = New System.Drawing.Point(12, 30)
        Me.Friend_Menu_Index_Menu_Open_RadioButton.Name = "Friend_Menu_Index_Menu_Open_RadioButton"
        Me.Friend_Menu_Index_Menu_Open_RadioButton.Size = New System.Drawing.Size(274, 16)
        Me.Friend_Menu_Index_Menu_Open_RadioButton.TabIndex = 8
        Me.Friend_Menu_Index_Menu_Open_RadioButton.TabStop = True
        Me.Friend_Menu_Index_Menu_Open_RadioButton.Text = "メニューバーの表示と同時に「インデックス」を表示"
        Me.Friend_Menu_Index_Menu_Open_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Index_Button_Clck_RadioButton
        '
        Me.Friend_Menu_Index_Button_Clck_RadioButton.AutoSize = True
        Me.Friend_Menu_Index_Button_Clck_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Menu_Index_Button_Clck_RadioButton.Name = "Friend_Menu_Index_Button_Clck_RadioButton"
        Me.Friend_Menu_Index_Button_Clck_RadioButton.Size = New System.Drawing.Size(320, 16)
        Me.Friend_Menu_Index_Button_Clck_RadioButton.TabIndex = 6
        Me.Friend_Menu_Index_Button_Clck_RadioButton.TabStop = True
        Me.Friend_Menu_Index_Button_Clck_RadioButton.Text = "メニューバーの「インデックス」クリックで「インデックス」を表示"
        Me.Friend_Menu_Index_Button_Clck_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Menu_Atach
        '
        Me.Friend_Option_GroupBox_Menu_Atach.Controls.Add(Me.Friend_Menu_Knock_2_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Atach.Controls.Add(Me.Friend_Menu_Knock_1_RadioButton)
        Me.Friend_Option_GroupBox_Menu_Atach.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Menu_Atach.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Menu_Atach.Location = New System.Drawing.Point(6, 16)
        Me.Friend_Option_GroupBox_Menu_Atach.Name = "Friend_Option_GroupBox_Menu_Atach"
        Me.Friend_Option_GroupBox_Menu_Atach.Size = New System.Drawing.Size(391, 52)
        Me.Friend_Option_GroupBox_Menu_Atach.TabIndex = 18
        Me.Friend_Option_GroupBox_Menu_Atach.TabStop = False
        Me.Friend_Option_GroupBox_Menu_Atach.Text = "＜ノック回数によるメニューの表示＞"
        '
        'Friend_Menu_Knock_2_RadioButton
        '
        Me.Friend_Menu_Knock_2_RadioButton.AutoSize = True
        Me.Friend_Menu_Knock_2_RadioButton.Location = New System.Drawing.Point(12, 30)
        Me.Friend_Menu_Knock_2_RadioButton.Name = "Friend_Menu_Knock_2_RadioButton"
        Me.Friend_Menu_Knock_2_RadioButton.Size = New System.Drawing.Size(278, 16)
        Me.Friend_Menu_Knock_2_RadioButton.TabIndex = 7
        Me.Friend_Menu_Knock_2_RadioButton.TabStop = True
        Me.Friend_Menu_Knock_2_RadioButton.Text = "左端を１．０秒内に２回ノックでメニューバーを表示"
        Me.Friend_Menu_Knock_2_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Knock_1_RadioButton
        '
        Me.Friend_Menu_Knock_1_RadioButton.AutoSize = True
        Me.Friend_Menu_Knock_1_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Menu_Knock_1_RadioButton.Name = "Friend_Menu_Knock_1_RadioButton"
        Me.Friend_Menu_Knock_1_RadioButton.Size = New System.Drawing.Size(278, 16)
        Me.Friend_Menu_Knock_1_RadioButton.TabIndex = 6
        Me.Friend_Menu_Knock_1_RadioButton.TabStop = True
        Me.Friend_Menu_Knock_1_RadioButton.Text = "左端を０．５秒内に２回ノックでメニューバーを表示"
        Me.Friend_Menu_Knock_1_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Index_2_Index_Timer
        '
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Friend_Index_Auto_Mode_CheckBox)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Label14)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Friend_Index_Close_Check_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Label15)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Label16)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Label17)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Controls.Add(Me.Friend_Index_Open_Use_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Location = New System.Drawing.Point(6, 15)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Name = "Friend_Option_GroupBox_Index_2_Index_Timer"
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Size = New System.Drawing.Size(391, 114)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.TabIndex = 16
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.TabStop = False
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.Text = "＜インデックスの時間監視＞"
        '
        'Friend_Index_Auto_Mode_CheckBox
        '
        Me.Friend_Index_Auto_Mode_CheckBox.AutoSize = True
        Me.Friend_Index_Auto_Mode_CheckBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Auto_Mode_CheckBox.Location = New System.Drawing.Point(12, 16)
        Me.Friend_Index_Auto_Mode_CheckBox.Name = "Friend_Index_Auto_Mode_CheckBox"
        Me.Friend_Index_Auto_Mode_CheckBox.Size = New System.Drawing.Size(332, 16)
        Me.Friend_Index_Auto_Mode_CheckBox.TabIndex = 13
        Me.Friend_Index_Auto_Mode_CheckBox.Text = "インデックス「オープン・クローズ」のタイマーコントロールを抑止"
        Me.Friend_Index_Auto_Mode_CheckBox.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(64, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(226, 12)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "インデックスの状態監視間隔（5秒～30秒）"
        '
        'Friend_Index_Close_Check_NumericUpDown
        '
        Me.Friend_Index_Close_Check_NumericUpDown.Location = New System.Drawing.Point(11, 87)
        Me.Friend_Index_Close_Check_NumericUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.Friend_Index_Close_Check_NumericUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Friend_Index_Close_Check_NumericUpDown.Name = "Friend_Index_Close_Check_NumericUpDown"
        Me.Friend_Index_Close_Check_NumericUpDown.Size = New System.Drawing.Size(48, 19)
        Me.Friend_Index_Close_Check_NumericUpDown.TabIndex = 11
        Me.Friend_Index_Close_Check_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Close_Check_NumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(10, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(149, 12)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "（２）インデックスの監視間隔"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(10, 34)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(196, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "（１）インデックスのアクション監視時間"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(64, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(254, 12)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "インデックスのアクション監視時間（10秒～60秒）"
        '
        'Friend_Index_Open_Use_NumericUpDown
        '
        Me.Friend_Index_Open_Use_NumericUpDown.Location = New System.Drawing.Point(11, 49)
        Me.Friend_Index_Open_Use_NumericUpDown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.Friend_Index_Open_Use_NumericUpDown.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Friend_Index_Open_Use_NumericUpDown.Name = "Friend_Index_Open_Use_NumericUpDown"
        Me.Friend_Index_Open_Use_NumericUpDown.Size = New System.Drawing.Size(48, 19)
        Me.Friend_Index_Open_Use_NumericUpDown.TabIndex = 0
        Me.Friend_Index_Open_Use_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Open_Use_NumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Friend_Mente_Fuka_CheckBox
        '
        Me.Friend_Mente_Fuka_CheckBox.AutoSize = True
        Me.Friend_Mente_Fuka_CheckBox.Location = New System.Drawing.Point(21, 68)
        Me.Friend_Mente_Fuka_CheckBox.Name = "Friend_Mente_Fuka_CheckBox"
        Me.Friend_Mente_Fuka_CheckBox.Size = New System.Drawing.Size(219, 16)
        Me.Friend_Mente_Fuka_CheckBox.TabIndex = 15
        Me.Friend_Mente_Fuka_CheckBox.Text = "付加情報（更新日付、サイズ）を表示"
        Me.Friend_Mente_Fuka_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Index_Comment_CheckBox
        '
        Me.Friend_Index_Comment_CheckBox.AutoSize = True
        Me.Friend_Index_Comment_CheckBox.Location = New System.Drawing.Point(21, 85)
        Me.Friend_Index_Comment_CheckBox.Name = "Friend_Index_Comment_CheckBox"
        Me.Friend_Index_Comment_CheckBox.Size = New System.Drawing.Size(110, 16)
        Me.Friend_Index_Comment_CheckBox.TabIndex = 14
        Me.Friend_Index_Comment_CheckBox.Text = "コメント行を表示"
        Me.Friend_Index_Comment_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Index_2_W_Size
        '
        Me.Friend_Option_GroupBox_Index_2_W_Size.Controls.Add(Me.Friend_Index_Width_Many_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_W_Size.Controls.Add(Me.Friend_Index_Width_Auto_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_W_Size.Controls.Add(Me.Friend_Index_Width_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_W_Size.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2_W_Size.Location = New System.Drawing.Point(200, 107)
        Me.Friend_Option_GroupBox_Index_2_W_Size.Name = "Friend_Option_GroupBox_Index_2_W_Size"
        Me.Friend_Option_GroupBox_Index_2_W_Size.Size = New System.Drawing.Size(184, 88)
        Me.Friend_Option_GroupBox_Index_2_W_Size.TabIndex = 10
        Me.Friend_Option_GroupBox_Index_2_W_Size.TabStop = False
        Me.Friend_Option_GroupBox_Index_2_W_Size.Text = "＜横サイズ（３００～７０６）＞"
        '
        'Friend_Index_Width_Many_RadioButton
        '
        Me.Friend_Index_Width_Many_RadioButton.AutoSize = True
        Me.Friend_Index_Width_Many_RadioButton.Location = New System.Drawing.Point(12, 30)
        Me.Friend_Index_Width_Many_RadioButton.Name = "Friend_Index_Width_Many_RadioButton"
        Me.Friend_Index_Width_Many_RadioButton.Size = New System.Drawing.Size(81, 16)
        Me.Friend_Index_Width_Many_RadioButton.TabIndex = 3
        Me.Friend_Index_Width_Many_RadioButton.TabStop = True
        Me.Friend_Index_Width_Many_RadioButton.Text = "固定サイズ"
        Me.Friend_Index_Width_Many_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Width_Auto_RadioButton
        '
        Me.Friend_Index_Width_Auto_RadioButton.AutoSize = True
        Me.Friend_Index_Width_Auto_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Index_Width_Auto_RadioButton.Name = "Friend_Index_Width_Auto_RadioButton"
        Me.Friend_Index_Width_Auto_RadioButton.Size = New System.Drawing.Size(85, 16)
        Me.Friend_Index_Width_Auto_RadioButton.TabIndex = 0
        Me.Friend_Index_Width_Auto_RadioButton.TabStop = True
        Me.Friend_Index_Width_Auto_RadioButton.Text = "自動割当て"
        Me.Friend_Index_Width_Auto_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Width_NumericUpDown
        '
        Me.Friend_Index_Width_NumericUpDown.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Width_NumericUpDown.Increment = New Decimal(New Integer() {7, 0, 0, 0})
        Me.Friend_Index_Width_NumericUpDown.Location = New System.Drawing.Point(34, 48)
        Me.Friend_Index_Width_NumericUpDown.Maximum = New Decimal(New Integer() {706, 0, 0, 0})
        Me.Friend_Index_Width_NumericUpDown.Minimum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.Friend_Index_Width_NumericUpDown.Name = "Friend_Index_Width_NumericUpDown"
        Me.Friend_Index_Width_NumericUpDown.Size = New System.Drawing.Size(60, 20)
        Me.Friend_Index_Width_NumericUpDown.TabIndex = 2
        Me.Friend_Index_Width_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Width_NumericUpDown.Value = New Decimal(New Integer() {350, 0, 0, 0})
        '
        'Friend_Option_GroupBox_Index_2_H_Size
        '
        Me.Friend_Option_GroupBox_Index_2_H_Size.Controls.Add(Me.Friend_Index_Height_X_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_H_Size.Controls.Add(Me.Friend_Index_Height_S_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_H_Size.Controls.Add(Me.Friend_Index_Height_M_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_H_Size.Controls.Add(Me.Friend_Index_Height_L_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_H_Size.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2_H_Size.Location = New System.Drawing.Point(8, 107)
        Me.Friend_Option_GroupBox_Index_2_H_Size.Name = "Friend_Option_GroupBox_Index_2_H_Size"
        Me.Friend_Option_GroupBox_Index_2_H_Size.Size = New System.Drawing.Size(184, 88)
        Me.Friend_Option_GroupBox_Index_2_H_Size.TabIndex = 9
        Me.Friend_Option_GroupBox_Index_2_H_Size.TabStop = False
        Me.Friend_Option_GroupBox_Index_2_H_Size.Text = "＜縦サイズ＞"
        '
        'Friend_Index_Height_X_RadioButton
        '
        Me.Friend_Index_Height_X_RadioButton.AutoSize = True
        Me.Friend_Index_Height_X_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Height_X_RadioButton.Location = New System.Drawing.Point(11, 67)
        Me.Friend_Index_Height_X_RadioButton.Name = "Friend_Index_Height_X_RadioButton"
        Me.Friend_Index_Height_X_RadioButton.Size = New System.Drawing.Size(100, 16)
        Me.Friend_Index_Height_X_RadioButton.TabIndex = 7
        Me.Friend_Index_Height_X_RadioButton.TabStop = True
        Me.Friend_Index_Height_X_RadioButton.Text = "Ｘサイズ（５行）"
        Me.Friend_Index_Height_X_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Height_S_RadioButton
        '
        Me.Friend_Index_Height_S_RadioButton.AutoSize = True
        Me.Friend_Index_Height_S_RadioButton.Location = New System.Drawing.Point(11, 14)
        Me.Friend_Index_Height_S_RadioButton.Name = "Friend_Index_Height_S_RadioButton"
        Me.Friend_Index_Height_S_RadioButton.Size = New System.Drawing.Size(101, 16)
        Me.Friend_Index_Height_S_RadioButton.TabIndex = 5
        Me.Friend_Index_Height_S_RadioButton.TabStop = True
        Me.Friend_Index_Height_S_RadioButton.Text = "Ｓサイズ（２行）"
        Me.Friend_Index_Height_S_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Height_M_RadioButton
        '
        Me.Friend_Index_Height_M_RadioButton.AutoSize = True
        Me.Friend_Index_Height_M_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Height_M_RadioButton.Location = New System.Drawing.Point(11, 31)
        Me.Friend_Index_Height_M_RadioButton.Name = "Friend_Index_Height_M_RadioButton"
        Me.Friend_Index_Height_M_RadioButton.Size = New System.Drawing.Size(103, 16)
        Me.Friend_Index_Height_M_RadioButton.TabIndex = 6
        Me.Friend_Index_Height_M_RadioButton.TabStop = True
        Me.Friend_Index_Height_M_RadioButton.Text = "Ｍサイズ（３行）"
        Me.Friend_Index_Height_M_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Height_L_RadioButton
        '
        Me.Friend_Index_Height_L_RadioButton.AutoSize = True
        Me.Friend_Index_Height_L_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Height_L_RadioButton.Location = New System.Drawing.Point(11, 49)
        Me.Friend_Index_Height_L_RadioButton.Name = "Friend_Index_Height_L_RadioButton"
        Me.Friend_Index_Height_L_RadioButton.Size = New System.Drawing.Size(100, 16)
        Me.Friend_Index_Height_L_RadioButton.TabIndex = 4
        Me.Friend_Index_Height_L_RadioButton.TabStop = True
        Me.Friend_Index_Height_L_RadioButton.Text = "Ｌサイズ（４行）"
        Me.Friend_Index_Height_L_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Index_2_Index_Mode
        '
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Option_GroupBox_Index_2_ALL_Update)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Option_GroupBox_Index_2_W_Size)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Option_GroupBox_Index_2_H_Size)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Index_Comment_CheckBox)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Mente_Fuka_CheckBox)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Index_Lin_Dir_File_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Index_Lin_File_Dir_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Controls.Add(Me.Friend_Index_Lin_Path_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Location = New System.Drawing.Point(6, 134)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Name = "Friend_Option_GroupBox_Index_2_Index_Mode"
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Size = New System.Drawing.Size(391, 248)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.TabIndex = 13
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.TabStop = False
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.Text = "＜新規登録時のインデックス編集モード＞"
        '
        'Friend_Option_GroupBox_Index_2_ALL_Update
        '
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.Controls.Add(Me.Friend_Index_ALL_Update_CheckBox)
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.Location = New System.Drawing.Point(7, 199)
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.Name = "Friend_Option_GroupBox_Index_2_ALL_Update"
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.Size = New System.Drawing.Size(377, 40)
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.TabIndex = 16
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.TabStop = False
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.Text = "＜登録済みインデックスへの反映＞"
        '
        'Friend_Index_ALL_Update_CheckBox
        '
        Me.Friend_Index_ALL_Update_CheckBox.AutoSize = True
        Me.Friend_Index_ALL_Update_CheckBox.Location = New System.Drawing.Point(12, 18)
        Me.Friend_Index_ALL_Update_CheckBox.Name = "Friend_Index_ALL_Update_CheckBox"
        Me.Friend_Index_ALL_Update_CheckBox.Size = New System.Drawing.Size(350, 16)
        Me.Friend_Index_ALL_Update_CheckBox.TabIndex = 15
        Me.Friend_Index_ALL_Update_CheckBox.Text = "新規登録時の編集情報で登録済の全インデックスを編集する。"
        Me.Friend_Index_ALL_Update_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Index_Lin_Dir_File_RadioButton
        '
        Me.Friend_Index_Lin_Dir_File_RadioButton.AutoSize = True
        Me.Friend_Index_Lin_Dir_File_RadioButton.Location = New System.Drawing.Point(12, 31)
        Me.Friend_Index_Lin_Dir_File_RadioButton.Name = "Friend_Index_Lin_Dir_File_RadioButton"
        Me.Friend_Index_Lin_Dir_File_RadioButton.Size = New System.Drawing.Size(354, 16)
        Me.Friend_Index_Lin_Dir_File_RadioButton.TabIndex = 7
        Me.Friend_Index_Lin_Dir_File_RadioButton.TabStop = True
        Me.Friend_Index_Lin_Dir_File_RadioButton.Text = "ファイル名とディレクトリ情報を分けて表示（ディレクトリ→ファイル）"
        Me.Friend_Index_Lin_Dir_File_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Lin_File_Dir_RadioButton
        '
        Me.Friend_Index_Lin_File_Dir_RadioButton.AutoSize = True
        Me.Friend_Index_Lin_File_Dir_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Index_Lin_File_Dir_RadioButton.Name = "Friend_Index_Lin_File_Dir_RadioButton"
        Me.Friend_Index_Lin_File_Dir_RadioButton.Size = New System.Drawing.Size(354, 16)
        Me.Friend_Index_Lin_File_Dir_RadioButton.TabIndex = 6
        Me.Friend_Index_Lin_File_Dir_RadioButton.TabStop = True
        Me.Friend_Index_Lin_File_Dir_RadioButton.Text = "ファイル名とディレクトリ情報を分けて表示（ファイル→ディレクトリ）"
        Me.Friend_Index_Lin_File_Dir_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Lin_Path_RadioButton
        '
        Me.Friend_Index_Lin_Path_RadioButton.AutoSize = True
        Me.Friend_Index_Lin_Path_RadioButton.Location = New System.Drawing.Point(12, 48)
        Me.Friend_Index_Lin_Path_RadioButton.Name = "Friend_Index_Lin_Path_RadioButton"
        Me.Friend_Index_Lin_Path_RadioButton.Size = New System.Drawing.Size(206, 16)
        Me.Friend_Index_Lin_Path_RadioButton.TabIndex = 5
        Me.Friend_Index_Lin_Path_RadioButton.TabStop = True
        Me.Friend_Index_Lin_Path_RadioButton.Text = "パス情報（ファイル名を含む）で表示"
        Me.Friend_Index_Lin_Path_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Index_2_Font
        '
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_100_X_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Label11)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_100_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_095_X_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_095_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_090_RadioButton)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_090_X_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_100_M_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_100_L_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_100_S_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_095_M_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_095_L_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_095_S_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Label10)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Label9)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Label3)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_090_M_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_090_L_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Controls.Add(Me.Friend_Index_Font_090_S_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_2_Font.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_2_Font.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2_Font.Location = New System.Drawing.Point(6, 387)
        Me.Friend_Option_GroupBox_Index_2_Font.Name = "Friend_Option_GroupBox_Index_2_Font"
        Me.Friend_Option_GroupBox_Index_2_Font.Size = New System.Drawing.Size(391, 101)
        Me.Friend_Option_GroupBox_Index_2_Font.TabIndex = 14
        Me.Friend_Option_GroupBox_Index_2_Font.TabStop = False
        Me.Friend_Option_GroupBox_Index_2_Font.Text = "＜インデックスのフォントとインデックス縦サイズ＞"
        '
        'Friend_Index_Font_100_X_NumericUpDown
        '
        Me.Friend_Index_Font_100_X_NumericUpDown.CausesValidation = False
        Me.Friend_Index_Font_100_X_NumericUpDown.Location = New System.Drawing.Point(314, 73)
        Me.Friend_Index_Font_100_X_NumericUpDown.Maximum = New Decimal(New Integer() {83, 0, 0, 0})
        Me.Friend_Index_Font_100_X_NumericUpDown.Minimum = New Decimal(New Integer() {73, 0, 0, 0})
        Me.Friend_Index_Font_100_X_NumericUpDown.Name = "Friend_Index_Font_100_X_NumericUpDown"
        Me.Friend_Index_Font_100_X_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_100_X_NumericUpDown.TabIndex = 31
        Me.Friend_Index_Font_100_X_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_100_X_NumericUpDown.Value = New Decimal(New Integer() {78, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(314, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 12)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Ｘサイズ"
        '
        'Friend_Index_Font_100_RadioButton
        '
        Me.Friend_Index_Font_100_RadioButton.AutoSize = True
        Me.Friend_Index_Font_100_RadioButton.Location = New System.Drawing.Point(12, 74)
        Me.Friend_Index_Font_100_RadioButton.Name = "Friend_Index_Font_100_RadioButton"
        Me.Friend_Index_Font_100_RadioButton.Size = New System.Drawing.Size(129, 16)
        Me.Friend_Index_Font_100_RadioButton.TabIndex = 27
        Me.Friend_Index_Font_100_RadioButton.TabStop = True
        Me.Friend_Index_Font_100_RadioButton.Text = "MSゴシック（１０．０）"
        Me.Friend_Index_Font_100_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Font_095_X_NumericUpDown
        '
        Me.Friend_Index_Font_095_X_NumericUpDown.Location = New System.Drawing.Point(314, 51)
        Me.Friend_Index_Font_095_X_NumericUpDown.Maximum = New Decimal(New Integer() {81, 0, 0, 0})
        Me.Friend_Index_Font_095_X_NumericUpDown.Minimum = New Decimal(New Integer() {71, 0, 0, 0})
        Me.Friend_Index_Font_095_X_NumericUpDown.Name = "Friend_Index_Font_095_X_NumericUpDown"
        Me.Friend_Index_Font_095_X_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_095_X_NumericUpDown.TabIndex = 30
        Me.Friend_Index_Font_095_X_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_095_X_NumericUpDown.Value = New Decimal(New Integer() {76, 0, 0, 0})
        '
        'Friend_Index_Font_095_RadioButton
        '
        Me.Friend_Index_Font_095_RadioButton.AutoSize = True
        Me.Friend_Index_Font_095_RadioButton.Location = New System.Drawing.Point(12, 52)
        Me.Friend_Index_Font_095_RadioButton.Name = "Friend_Index_Font_095_RadioButton"
        Me.Friend_Index_Font_095_RadioButton.Size = New System.Drawing.Size(120, 16)
        Me.Friend_Index_Font_095_RadioButton.TabIndex = 26
        Me.Friend_Index_Font_095_RadioButton.TabStop = True
        Me.Friend_Index_Font_095_RadioButton.Text = "MSゴシック（９．５）"
        Me.Friend_Index_Font_095_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Font_090_RadioButton
        '
        Me.Friend_Index_Font_090_RadioButton.AutoSize = True
        Me.Friend_Index_Font_090_RadioButton.Location = New System.Drawing.Point(12, 29)
        Me.Friend_Index_Font_090_RadioButton.Name = "Friend_Index_Font_090_RadioButton"
        Me.Friend_Index_Font_090_RadioButton.Size = New System.Drawing.Size(120, 16)
        Me.Friend_Index_Font_090_RadioButton.TabIndex = 25
        Me.Friend_Index_Font_090_RadioButton.TabStop = True
        Me.Friend_Index_Font_090_RadioButton.Text = "MSゴシック（９．０）"
        Me.Friend_Index_Font_090_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Font_090_X_NumericUpDown
        '
        Me.Friend_Index_Font_090_X_NumericUpDown.Location = New System.Drawing.Point(314, 29)
        Me.Friend_Index_Font_090_X_NumericUpDown.Maximum = New Decimal(New Integer() {76, 0, 0, 0})
        Me.Friend_Index_Font_090_X_NumericUpDown.Minimum = New Decimal(New Integer() {66, 0, 0, 0})
        Me.Friend_Index_Font_090_X_NumericUpDown.Name = "Friend_Index_Font_090_X_NumericUpDown"
        Me.Friend_Index_Font_090_X_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_090_X_NumericUpDown.TabIndex = 29
        Me.Friend_Index_Font_090_X_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_090_X_NumericUpDown.Value = New Decimal(New Integer() {71, 0, 0, 0})
        '
        'Friend_Index_Font_100_M_NumericUpDown
        '
        Me.Friend_Index_Font_100_M_NumericUpDown.Location = New System.Drawing.Point(202, 74)
        Me.Friend_Index_Font_100_M_NumericUpDown.Maximum = New Decimal(New Integer() {57, 0, 0, 0})
        Me.Friend_Index_Font_100_M_NumericUpDown.Minimum = New Decimal(New Integer() {47, 0, 0, 0})
        Me.Friend_Index_Font_100_M_NumericUpDown.Name = "Friend_Index_Font_100_M_NumericUpDown"
        Me.Friend_Index_Font_100_M_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_100_M_NumericUpDown.TabIndex = 19
        Me.Friend_Index_Font_100_M_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_100_M_NumericUpDown.Value = New Decimal(New Integer() {52, 0, 0, 0})
        '
        'Friend_Index_Font_100_L_NumericUpDown
        '
        Me.Friend_Index_Font_100_L_NumericUpDown.Location = New System.Drawing.Point(257, 74)
        Me.Friend_Index_Font_100_L_NumericUpDown.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.Friend_Index_Font_100_L_NumericUpDown.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.Friend_Index_Font_100_L_NumericUpDown.Name = "Friend_Index_Font_100_L_NumericUpDown"
        Me.Friend_Index_Font_100_L_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_100_L_NumericUpDown.TabIndex = 21
        Me.Friend_Index_Font_100_L_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_100_L_NumericUpDown.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'Friend_Index_Font_100_S_NumericUpDown
        '
        Me.Friend_Index_Font_100_S_NumericUpDown.Location = New System.Drawing.Point(146, 74)
        Me.Friend_Index_Font_100_S_NumericUpDown.Maximum = New Decimal(New Integer() {43, 0, 0, 0})
        Me.Friend_Index_Font_100_S_NumericUpDown.Minimum = New Decimal(New Integer() {33, 0, 0, 0})
        Me.Friend_Index_Font_100_S_NumericUpDown.Name = "Friend_Index_Font_100_S_NumericUpDown"
        Me.Friend_Index_Font_100_S_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_100_S_NumericUpDown.TabIndex = 20
        Me.Friend_Index_Font_100_S_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_100_S_NumericUpDown.Value = New Decimal(New Integer() {38, 0, 0, 0})
        '
        'Friend_Index_Font_095_M_NumericUpDown
        '
        Me.Friend_Index_Font_095_M_NumericUpDown.Location = New System.Drawing.Point(202, 52)
        Me.Friend_Index_Font_095_M_NumericUpDown.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.Friend_Index_Font_095_M_NumericUpDown.Minimum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.Friend_Index_Font_095_M_NumericUpDown.Name = "Friend_Index_Font_095_M_NumericUpDown"
        Me.Friend_Index_Font_095_M_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_095_M_NumericUpDown.TabIndex = 16
        Me.Friend_Index_Font_095_M_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_095_M_NumericUpDown.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Friend_Index_Font_095_L_NumericUpDown
        '
        Me.Friend_Index_Font_095_L_NumericUpDown.Location = New System.Drawing.Point(257, 52)
        Me.Friend_Index_Font_095_L_NumericUpDown.Maximum = New Decimal(New Integer() {68, 0, 0, 0})
        Me.Friend_Index_Font_095_L_NumericUpDown.Minimum = New Decimal(New Integer() {58, 0, 0, 0})
        Me.Friend_Index_Font_095_L_NumericUpDown.Name = "Friend_Index_Font_095_L_NumericUpDown"
        Me.Friend_Index_Font_095_L_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_095_L_NumericUpDown.TabIndex = 18
        Me.Friend_Index_Font_095_L_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_095_L_NumericUpDown.Value = New Decimal(New Integer() {63, 0, 0, 0})
        '
        'Friend_Index_Font_095_S_NumericUpDown
        '
        Me.Friend_Index_Font_095_S_NumericUpDown.Location = New System.Drawing.Point(146, 52)
        Me.Friend_Index_Font_095_S_NumericUpDown.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.Friend_Index_Font_095_S_NumericUpDown.Minimum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.Friend_Index_Font_095_S_NumericUpDown.Name = "Friend_Index_Font_095_S_NumericUpDown"
        Me.Friend_Index_Font_095_S_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_095_S_NumericUpDown.TabIndex = 17
        Me.Friend_Index_Font_095_S_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_095_S_NumericUpDown.Value = New Decimal(New Integer() {36, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(258, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Ｌサイズ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(202, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Ｍサイズ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(147, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Ｓサイズ"
        '
        'Friend_Index_Font_090_M_NumericUpDown
        '
        Me.Friend_Index_Font_090_M_NumericUpDown.Location = New System.Drawing.Point(202, 30)
        Me.Friend_Index_Font_090_M_NumericUpDown.Maximum = New Decimal(New Integer() {52, 0, 0, 0})
        Me.Friend_Index_Font_090_M_NumericUpDown.Minimum = New Decimal(New Integer() {42, 0, 0, 0})
        Me.Friend_Index_Font_090_M_NumericUpDown.Name = "Friend_Index_Font_090_M_NumericUpDown"
        Me.Friend_Index_Font_090_M_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_090_M_NumericUpDown.TabIndex = 8
        Me.Friend_Index_Font_090_M_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_090_M_NumericUpDown.Value = New Decimal(New Integer() {47, 0, 0, 0})
        '
        'Friend_Index_Font_090_L_NumericUpDown
        '
        Me.Friend_Index_Font_090_L_NumericUpDown.Location = New System.Drawing.Point(257, 30)
        Me.Friend_Index_Font_090_L_NumericUpDown.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.Friend_Index_Font_090_L_NumericUpDown.Minimum = New Decimal(New Integer() {54, 0, 0, 0})
        Me.Friend_Index_Font_090_L_NumericUpDown.Name = "Friend_Index_Font_090_L_NumericUpDown"
        Me.Friend_Index_Font_090_L_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_090_L_NumericUpDown.TabIndex = 12
        Me.Friend_Index_Font_090_L_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_090_L_NumericUpDown.Value = New Decimal(New Integer() {59, 0, 0, 0})
        '
        'Friend_Index_Font_090_S_NumericUpDown
        '
        Me.Friend_Index_Font_090_S_NumericUpDown.Location = New System.Drawing.Point(146, 30)
        Me.Friend_Index_Font_090_S_NumericUpDown.Maximum = New Decimal(New Integer() {39, 0, 0, 0})
        Me.Friend_Index_Font_090_S_NumericUpDown.Minimum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.Friend_Index_Font_090_S_NumericUpDown.Name = "Friend_Index_Font_090_S_NumericUpDown"
        Me.Friend_Index_Font_090_S_NumericUpDown.Size = New System.Drawing.Size(44, 19)
        Me.Friend_Index_Font_090_S_NumericUpDown.TabIndex = 11
        Me.Friend_Index_Font_090_S_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Font_090_S_NumericUpDown.Value = New Decimal(New Integer() {34, 0, 0, 0})
        '
        'Friend_Option_GroupBox_Index_1_Windows
        '
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Videos)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_StartUp)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_File_System)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_ProgramFiles)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Sendto)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Start)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Pictures)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Music)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Tools)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Application)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Documents)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Favorites)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Windows_CheckBox_Desktop)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Label18)
        Me.Friend_Option_GroupBox_Index_1_Windows.Controls.Add(Me.Friend_Index_Windows_File_CheckBox)
        Me.Friend_Option_GroupBox_Index_1_Windows.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_1_Windows.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_1_Windows.Location = New System.Drawing.Point(6, 258)
        Me.Friend_Option_GroupBox_Index_1_Windows.Name = "Friend_Option_GroupBox_Index_1_Windows"
        Me.Friend_Option_GroupBox_Index_1_Windows.Size = New System.Drawing.Size(390, 201)
        Me.Friend_Option_GroupBox_Index_1_Windows.TabIndex = 16
        Me.Friend_Option_GroupBox_Index_1_Windows.TabStop = False
        Me.Friend_Option_GroupBox_Index_1_Windows.Text = "＜Windows特殊ディレクトリのパス＞"
        '
        'Friend_Windows_CheckBox_Videos
        '
        Me.Friend_Windows_CheckBox_Videos.AutoSize = True
        Me.Friend_Windows_CheckBox_Videos.Location = New System.Drawing.Point(25, 139)
        Me.Friend_Windows_CheckBox_Videos.Name = "Friend_Windows_CheckBox_Videos"
        Me.Friend_Windows_CheckBox_Videos.Size = New System.Drawing.Size(93, 16)
        Me.Friend_Windows_CheckBox_Videos.TabIndex = 19
        Me.Friend_Windows_CheckBox_Videos.Text = "ビデオフォルダ"
        Me.Friend_Windows_CheckBox_Videos.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_StartUp
        '
        Me.Friend_Windows_CheckBox_StartUp.AutoSize = True
        Me.Friend_Windows_CheckBox_StartUp.Location = New System.Drawing.Point(205, 82)
        Me.Friend_Windows_CheckBox_StartUp.Name = "Friend_Windows_CheckBox_StartUp"
        Me.Friend_Windows_CheckBox_StartUp.Size = New System.Drawing.Size(140, 16)
        Me.Friend_Windows_CheckBox_StartUp.TabIndex = 18
        Me.Friend_Windows_CheckBox_StartUp.Text = "[スタートアップ]フォルダ"
        Me.Friend_Windows_CheckBox_StartUp.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_File_System
        '
        Me.Friend_Windows_CheckBox_File_System.AutoSize = True
        Me.Friend_Windows_CheckBox_File_System.Location = New System.Drawing.Point(205, 139)
        Me.Friend_Windows_CheckBox_File_System.Name = "Friend_Windows_CheckBox_File_System"
        Me.Friend_Windows_CheckBox_File_System.Size = New System.Drawing.Size(105, 16)
        Me.Friend_Windows_CheckBox_File_System.TabIndex = 16
        Me.Friend_Windows_CheckBox_File_System.Text = "システムフォルダ"
        Me.Friend_Windows_CheckBox_File_System.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_ProgramFiles
        '
        Me.Friend_Windows_CheckBox_ProgramFiles.AutoSize = True
        Me.Friend_Windows_CheckBox_ProgramFiles.Location = New System.Drawing.Point(205, 120)
        Me.Friend_Windows_CheckBox_ProgramFiles.Name = "Friend_Windows_CheckBox_ProgramFiles"
        Me.Friend_Windows_CheckBox_ProgramFiles.Size = New System.Drawing.Size(113, 16)
        Me.Friend_Windows_CheckBox_ProgramFiles.TabIndex = 15
        Me.Friend_Windows_CheckBox_ProgramFiles.Text = "プログラムフォルダ"
        Me.Friend_Windows_CheckBox_ProgramFiles.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Sendto
        '
        Me.Friend_Windows_CheckBox_Sendto.AutoSize = True
        Me.Friend_Windows_CheckBox_Sendto.Location = New System.Drawing.Point(205, 101)
        Me.Friend_Windows_CheckBox_Sendto.Name = "Friend_Windows_CheckBox_Sendto"
        Me.Friend_Windows_CheckBox_Sendto.Size = New System.Drawing.Size(96, 16)
        Me.Friend_Windows_CheckBox_Sendto.TabIndex = 14
        Me.Friend_Windows_CheckBox_Sendto.Text = "[送る]フォルダ"
        Me.Friend_Windows_CheckBox_Sendto.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Start
        '
        Me.Friend_Windows_CheckBox_Start.AutoSize = True
        Me.Friend_Windows_CheckBox_Start.Location = New System.Drawing.Point(205, 63)
        Me.Friend_Windows_CheckBox_Start.Name = "Friend_Windows_CheckBox_Start"
        Me.Friend_Windows_CheckBox_Start.Size = New System.Drawing.Size(112, 16)
        Me.Friend_Windows_CheckBox_Start.TabIndex = 11
        Me.Friend_Windows_CheckBox_Start.Text = "[スタート]メニュー"
        Me.Friend_Windows_CheckBox_Start.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Pictures
        '
        Me.Friend_Windows_CheckBox_Pictures.AutoSize = True
        Me.Friend_Windows_CheckBox_Pictures.Location = New System.Drawing.Point(25, 120)
        Me.Friend_Windows_CheckBox_Pictures.Name = "Friend_Windows_CheckBox_Pictures"
        Me.Friend_Windows_CheckBox_Pictures.Size = New System.Drawing.Size(104, 16)
        Me.Friend_Windows_CheckBox_Pictures.TabIndex = 9
        Me.Friend_Windows_CheckBox_Pictures.Text = "イメージフォルダ"
        Me.Friend_Windows_CheckBox_Pictures.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Music
        '
        Me.Friend_Windows_CheckBox_Music.AutoSize = True
        Me.Friend_Windows_CheckBox_Music.Location = New System.Drawing.Point(25, 101)
        Me.Friend_Windows_CheckBox_Music.Name = "Friend_Windows_CheckBox_Music"
        Me.Friend_Windows_CheckBox_Music.Size = New System.Drawing.Size(119, 16)
        Me.Friend_Windows_CheckBox_Music.TabIndex = 8
        Me.Friend_Windows_CheckBox_Music.Text = "ミュージックフォルダ"
        Me.Friend_Windows_CheckBox_Music.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Tools
        '
        Me.Friend_Windows_CheckBox_Tools.AutoSize = True
        Me.Friend_Windows_CheckBox_Tools.Location = New System.Drawing.Point(205, 158)
        Me.Friend_Windows_CheckBox_Tools.Name = "Friend_Windows_CheckBox_Tools"
        Me.Friend_Windows_CheckBox_Tools.Size = New System.Drawing.Size(121, 16)
        Me.Friend_Windows_CheckBox_Tools.TabIndex = 7
        Me.Friend_Windows_CheckBox_Tools.Text = "管理ツールフォルダ"
        Me.Friend_Windows_CheckBox_Tools.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Application
        '
        Me.Friend_Windows_CheckBox_Application.AutoSize = True
        Me.Friend_Windows_CheckBox_Application.Location = New System.Drawing.Point(25, 177)
        Me.Friend_Windows_CheckBox_Application.Name = "Friend_Windows_CheckBox_Application"
        Me.Friend_Windows_CheckBox_Application.Size = New System.Drawing.Size(127, 16)
        Me.Friend_Windows_CheckBox_Application.TabIndex = 6
        Me.Friend_Windows_CheckBox_Application.Text = "アプリケーション関連"
        Me.Friend_Windows_CheckBox_Application.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Documents
        '
        Me.Friend_Windows_CheckBox_Documents.AutoSize = True
        Me.Friend_Windows_CheckBox_Documents.Location = New System.Drawing.Point(25, 82)
        Me.Friend_Windows_CheckBox_Documents.Name = "Friend_Windows_CheckBox_Documents"
        Me.Friend_Windows_CheckBox_Documents.Size = New System.Drawing.Size(108, 16)
        Me.Friend_Windows_CheckBox_Documents.TabIndex = 5
        Me.Friend_Windows_CheckBox_Documents.Text = "ドキュメント関連"
        Me.Friend_Windows_CheckBox_Documents.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Favorites
        '
        Me.Friend_Windows_CheckBox_Favorites.AutoSize = True
        Me.Friend_Windows_CheckBox_Favorites.Location = New System.Drawing.Point(25, 158)
        Me.Friend_Windows_CheckBox_Favorites.Name = "Friend_Windows_CheckBox_Favorites"
        Me.Friend_Windows_CheckBox_Favorites.Size = New System.Drawing.Size(80, 16)
        Me.Friend_Windows_CheckBox_Favorites.TabIndex = 4
        Me.Friend_Windows_CheckBox_Favorites.Text = "お気に入り"
        Me.Friend_Windows_CheckBox_Favorites.UseVisualStyleBackColor = True
        '
        'Friend_Windows_CheckBox_Desktop
        '
        Me.Friend_Windows_CheckBox_Desktop.AutoSize = True
        Me.Friend_Windows_CheckBox_Desktop.Location = New System.Drawing.Point(25, 63)
        Me.Friend_Windows_CheckBox_Desktop.Name = "Friend_Windows_CheckBox_Desktop"
        Me.Friend_Windows_CheckBox_Desktop.Size = New System.Drawing.Size(107, 16)
        Me.Friend_Windows_CheckBox_Desktop.TabIndex = 2
        Me.Friend_Windows_CheckBox_Desktop.Text = "デスクトップ関連"
        Me.Friend_Windows_CheckBox_Desktop.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(23, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(316, 24)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Windowsの特殊ディレクトリをインデックスに登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チェックを外すと登録済の特殊ディ" &
    "レクトリ情報を削除します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Friend_Index_Windows_File_CheckBox
        '
        Me.Friend_Index_Windows_File_CheckBox.AutoSize = True
        Me.Friend_Index_Windows_File_CheckBox.Location = New System.Drawing.Point(11, 15)
        Me.Friend_Index_Windows_File_CheckBox.Name = "Friend_Index_Windows_File_CheckBox"
        Me.Friend_Index_Windows_File_CheckBox.Size = New System.Drawing.Size(292, 16)
        Me.Friend_Index_Windows_File_CheckBox.TabIndex = 0
        Me.Friend_Index_Windows_File_CheckBox.Text = "Windowsの特殊ディレクトリパスをインデックスに登録"
        Me.Friend_Index_Windows_File_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Option_Unused_GroupBox
        '
        Me.Friend_Option_Unused_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Unused_Index_Mode)
        Me.Friend_Option_Unused_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Unused_Index_Color)
        Me.Friend_Option_Unused_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Unused_Index_Icon)
        Me.Friend_Option_Unused_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Unused_Index_Text)
        Me.Friend_Option_Unused_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Unused_Index_Image)
        Me.Friend_Option_Unused_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Unused_Index_Size)
        Me.Friend_Option_Unused_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_Unused_GroupBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_Unused_GroupBox.Location = New System.Drawing.Point(5, 5)
        Me.Friend_Option_Unused_GroupBox.Name = "Friend_Option_Unused_GroupBox"
        Me.Friend_Option_Unused_GroupBox.Size = New System.Drawing.Size(404, 548)
        Me.Friend_Option_Unused_GroupBox.TabIndex = 16
        Me.Friend_Option_Unused_GroupBox.TabStop = False
        Me.Friend_Option_Unused_GroupBox.Text = "＜未使用インデックスのオプション＞"
        '
        'Friend_Option_GroupBox_Unused_Index_Mode
        '
        Me.Friend_Option_GroupBox_Unused_Index_Mode.Controls.Add(Me.Friend_Unused_Index_Close_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Mode.Controls.Add(Me.Friend_Unused_Index_Open_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Mode.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Unused_Index_Mode.Location = New System.Drawing.Point(6, 85)
        Me.Friend_Option_GroupBox_Unused_Index_Mode.Name = "Friend_Option_GroupBox_Unused_Index_Mode"
        Me.Friend_Option_GroupBox_Unused_Index_Mode.Size = New System.Drawing.Size(391, 52)
        Me.Friend_Option_GroupBox_Unused_Index_Mode.TabIndex = 15
        Me.Friend_Option_GroupBox_Unused_Index_Mode.TabStop = False
        Me.Friend_Option_GroupBox_Unused_Index_Mode.Text = "＜インデックスの表示＞"
        '
        'Friend_Unused_Index_Close_RadioButton
        '
        Me.Friend_Unused_Index_Close_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Close_RadioButton.Location = New System.Drawing.Point(13, 31)
        Me.Friend_Unused_Index_Close_RadioButton.Name = "Friend_Unused_Index_Close_RadioButton"
        Me.Friend_Unused_Index_Close_RadioButton.Size = New System.Drawing.Size(121, 16)
        Me.Friend_Unused_Index_Close_RadioButton.TabIndex = 7
        Me.Friend_Unused_Index_Close_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Close_RadioButton.Text = "アイコンのみを表示"
        Me.Friend_Unused_Index_Close_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Open_RadioButton
        '
        Me.Friend_Unused_Index_Open_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Open_RadioButton.Location = New System.Drawing.Point(13, 15)
        Me.Friend_Unused_Index_Open_RadioButton.Name = "Friend_Unused_Index_Open_RadioButton"
        Me.Friend_Unused_Index_Open_RadioButton.Size = New System.Drawing.Size(164, 16)
        Me.Friend_Unused_Index_Open_RadioButton.TabIndex = 6
        Me.Friend_Unused_Index_Open_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Open_RadioButton.Text = "アイコン＋「未使用」を表示"
        Me.Friend_Unused_Index_Open_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Unused_Index_Color
        '
        Me.Friend_Option_GroupBox_Unused_Index_Color.Controls.Add(Me.Friend_Unused_Index_Color_RadioButton_SlateGray)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Controls.Add(Me.Friend_Unused_Index_Color_RadioButton_Peru)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Controls.Add(Me.Friend_Unused_Index_Color_RadioButton_Navy)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Controls.Add(Me.Friend_Unused_Index_Color_RadioButton_Maroon)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Controls.Add(Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Controls.Add(Me.Friend_Unused_Index_Color_RadioButton_Indigo)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Unused_Index_Color.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Unused_Index_Color.Location = New System.Drawing.Point(6, 191)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Name = "Friend_Option_GroupBox_Unused_Index_Color"
        Me.Friend_Option_GroupBox_Unused_Index_Color.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Option_GroupBox_Unused_Index_Color.Size = New System.Drawing.Size(391, 72)
        Me.Friend_Option_GroupBox_Unused_Index_Color.TabIndex = 15
        Me.Friend_Option_GroupBox_Unused_Index_Color.TabStop = False
        Me.Friend_Option_GroupBox_Unused_Index_Color.Text = "＜インデックスカラー＞"
        '
        'Friend_Unused_Index_Color_RadioButton_SlateGray
        '
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.AutoSize = True
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.Location = New System.Drawing.Point(146, 15)
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.Name = "Friend_Unused_Index_Color_RadioButton_SlateGray"
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.Size = New System.Drawing.Size(108, 16)
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.TabIndex = 9
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.Text = "118 SlateGray"
        Me.Friend_Unused_Index_Color_RadioButton_SlateGray.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Color_RadioButton_Peru
        '
        Me.Friend_Unused_Index_Color_RadioButton_Peru.AutoSize = True
        Me.Friend_Unused_Index_Color_RadioButton_Peru.Location = New System.Drawing.Point(146, 32)
        Me.Friend_Unused_Index_Color_RadioButton_Peru.Name = "Friend_Unused_Index_Color_RadioButton_Peru"
        Me.Friend_Unused_Index_Color_RadioButton_Peru.Size = New System.Drawing.Size(76, 16)
        Me.Friend_Unused_Index_Color_RadioButton_Peru.TabIndex = 8
        Me.Friend_Unused_Index_Color_RadioButton_Peru.Text = "101 Peru"
        Me.Friend_Unused_Index_Color_RadioButton_Peru.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Color_RadioButton_Navy
        '
        Me.Friend_Unused_Index_Color_RadioButton_Navy.AutoSize = True
        Me.Friend_Unused_Index_Color_RadioButton_Navy.Location = New System.Drawing.Point(9, 49)
        Me.Friend_Unused_Index_Color_RadioButton_Navy.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Color_RadioButton_Navy.Name = "Friend_Unused_Index_Color_RadioButton_Navy"
        Me.Friend_Unused_Index_Color_RadioButton_Navy.Size = New System.Drawing.Size(72, 16)
        Me.Friend_Unused_Index_Color_RadioButton_Navy.TabIndex = 7
        Me.Friend_Unused_Index_Color_RadioButton_Navy.Text = "88 Navy"
        Me.Friend_Unused_Index_Color_RadioButton_Navy.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Color_RadioButton_Maroon
        '
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.AutoSize = True
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.Location = New System.Drawing.Point(146, 49)
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.Name = "Friend_Unused_Index_Color_RadioButton_Maroon"
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.Size = New System.Drawing.Size(85, 16)
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.TabIndex = 4
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.Text = "73 Maroon"
        Me.Friend_Unused_Index_Color_RadioButton_Maroon.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Color_RadioButton_MidnightBlue
        '
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.AutoSize = True
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.Location = New System.Drawing.Point(9, 15)
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.Name = "Friend_Unused_Index_Color_RadioButton_MidnightBlue"
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.Size = New System.Drawing.Size(120, 16)
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.TabIndex = 5
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.Text = "83 MidnightBlue"
        Me.Friend_Unused_Index_Color_RadioButton_MidnightBlue.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Color_RadioButton_Indigo
        '
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.AutoSize = True
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.Location = New System.Drawing.Point(9, 31)
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.Name = "Friend_Unused_Index_Color_RadioButton_Indigo"
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.Size = New System.Drawing.Size(78, 16)
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.TabIndex = 6
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.Text = "49 Indigo"
        Me.Friend_Unused_Index_Color_RadioButton_Indigo.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Unused_Index_Icon
        '
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Controls.Add(Me.Friend_Unused_Index_Icon_004_Button)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Controls.Add(Me.Friend_Unused_Index_Icon_003_Button)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Controls.Add(Me.Friend_Unused_Index_Icon_002_Button)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Controls.Add(Me.Friend_Unused_Index_Icon_001_Button)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Controls.Add(Me.Friend_Unused_Index_Icon_No_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Controls.Add(Me.Friend_Unused_Index_Icon_Yes_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Unused_Index_Icon.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Location = New System.Drawing.Point(6, 268)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Name = "Friend_Option_GroupBox_Unused_Index_Icon"
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Size = New System.Drawing.Size(391, 54)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.TabIndex = 16
        Me.Friend_Option_GroupBox_Unused_Index_Icon.TabStop = False
        Me.Friend_Option_GroupBox_Unused_Index_Icon.Text = "＜アイコン＞"
        '
        'Friend_Unused_Index_Icon_004_Button
        '
        Me.Friend_Unused_Index_Icon_004_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Unused_Index_Icon_004_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Unused_Index_Icon_004_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Unused_Index_Icon_004_Button.Location = New System.Drawing.Point(244, 16)
        Me.Friend_Unused_Index_Icon_004_Button.Name = "Friend_Unused_Index_Icon_004_Button"
        Me.Friend_Unused_Index_Icon_004_Button.Size = New System.Drawing.Size(30, 30)
        Me.Friend_Unused_Index_Icon_004_Button.TabIndex = 10
        Me.Friend_Unused_Index_Icon_004_Button.UseVisualStyleBackColor = False
        '
        'Friend_Unused_Index_Icon_003_Button
        '
        Me.Friend_Unused_Index_Icon_003_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Unused_Index_Icon_003_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Unused_Index_Icon_003_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Unused_Index_Icon_003_Button.Location = New System.Drawing.Point(208, 16)
        Me.Friend_Unused_Index_Icon_003_Button.Name = "Friend_Unused_Index_Icon_003_Button"
        Me.Friend_Unused_Index_Icon_003_Button.Size = New System.Drawing.Size(30, 30)
        Me.Friend_Unused_Index_Icon_003_Button.TabIndex = 9
        Me.Friend_Unused_Index_Icon_003_Button.UseVisualStyleBackColor = False
        '
        'Friend_Unused_Index_Icon_002_Button
        '
        Me.Friend_Unused_Index_Icon_002_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Unused_Index_Icon_002_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Unused_Index_Icon_002_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Unused_Index_Icon_002_Button.Location = New System.Drawing.Point(173, 16)
        Me.Friend_Unused_Index_Icon_002_Button.Name = "Friend_Unused_Index_Icon_002_Button"
        Me.Friend_Unused_Index_Icon_002_Button.Size = New System.Drawing.Size(30, 30)
        Me.Friend_Unused_Index_Icon_002_Button.TabIndex = 8
        Me.Friend_Unused_Index_Icon_002_Button.UseVisualStyleBackColor = False
        '
        'Friend_Unused_Index_Icon_001_Button
        '
        Me.Friend_Unused_Index_Icon_001_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Unused_Index_Icon_001_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Unused_Index_Icon_001_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Unused_Index_Icon_001_Button.Location = New System.Drawing.Point(137, 16)
        Me.Friend_Unused_Index_Icon_001_Button.Name = "Friend_Unused_Index_Icon_001_Button"
        Me.Friend_Unused_Index_Icon_001_Button.Size = New System.Drawing.Size(30, 30)
        Me.Friend_Unused_Index_Icon_001_Button.TabIndex = 7
        Me.Friend_Unused_Index_Icon_001_Button.UseVisualStyleBackColor = False
        '
        'Friend_Unused_Index_Icon_No_RadioButton
        '
        Me.Friend_Unused_Index_Icon_No_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Icon_No_RadioButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Unused_Index_Icon_No_RadioButton.Location = New System.Drawing.Point(9, 33)
        Me.Friend_Unused_Index_Icon_No_RadioButton.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Icon_No_RadioButton.Name = "Friend_Unused_Index_Icon_No_RadioButton"
        Me.Friend_Unused_Index_Icon_No_RadioButton.Size = New System.Drawing.Size(44, 16)
        Me.Friend_Unused_Index_Icon_No_RadioButton.TabIndex = 6
        Me.Friend_Unused_Index_Icon_No_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Icon_No_RadioButton.Text = "なし"
        Me.Friend_Unused_Index_Icon_No_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Icon_Yes_RadioButton
        '
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.Location = New System.Drawing.Point(9, 15)
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.Name = "Friend_Unused_Index_Icon_Yes_RadioButton"
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.Size = New System.Drawing.Size(99, 16)
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.TabIndex = 5
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.Text = "アイコンの付与"
        Me.Friend_Unused_Index_Icon_Yes_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Unused_Index_Text
        '
        Me.Friend_Option_GroupBox_Unused_Index_Text.Controls.Add(Me.Friend_Unused_Index_Center_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Text.Controls.Add(Me.Friend_Unused_Index_Left_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Text.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Unused_Index_Text.Location = New System.Drawing.Point(6, 144)
        Me.Friend_Option_GroupBox_Unused_Index_Text.Name = "Friend_Option_GroupBox_Unused_Index_Text"
        Me.Friend_Option_GroupBox_Unused_Index_Text.Size = New System.Drawing.Size(391, 40)
        Me.Friend_Option_GroupBox_Unused_Index_Text.TabIndex = 17
        Me.Friend_Option_GroupBox_Unused_Index_Text.TabStop = False
        Me.Friend_Option_GroupBox_Unused_Index_Text.Text = "＜テキスト表示＞"
        '
        'Friend_Unused_Index_Center_RadioButton
        '
        Me.Friend_Unused_Index_Center_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Center_RadioButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Unused_Index_Center_RadioButton.Location = New System.Drawing.Point(146, 16)
        Me.Friend_Unused_Index_Center_RadioButton.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Center_RadioButton.Name = "Friend_Unused_Index_Center_RadioButton"
        Me.Friend_Unused_Index_Center_RadioButton.Size = New System.Drawing.Size(68, 16)
        Me.Friend_Unused_Index_Center_RadioButton.TabIndex = 7
        Me.Friend_Unused_Index_Center_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Center_RadioButton.Text = "Ｃｅｎｔｅｒ"
        Me.Friend_Unused_Index_Center_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Left_RadioButton
        '
        Me.Friend_Unused_Index_Left_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Left_RadioButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Unused_Index_Left_RadioButton.Location = New System.Drawing.Point(9, 15)
        Me.Friend_Unused_Index_Left_RadioButton.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Unused_Index_Left_RadioButton.Name = "Friend_Unused_Index_Left_RadioButton"
        Me.Friend_Unused_Index_Left_RadioButton.Size = New System.Drawing.Size(50, 16)
        Me.Friend_Unused_Index_Left_RadioButton.TabIndex = 6
        Me.Friend_Unused_Index_Left_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Left_RadioButton.Text = "Ｌｅｆｔ"
        Me.Friend_Unused_Index_Left_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Unused_Index_Image
        '
        Me.Friend_Option_GroupBox_Unused_Index_Image.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Option_GroupBox_Unused_Index_Image.Controls.Add(Me.Friend_Unused_Index_Image_Panel)
        Me.Friend_Option_GroupBox_Unused_Index_Image.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Unused_Index_Image.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Unused_Index_Image.Location = New System.Drawing.Point(6, 329)
        Me.Friend_Option_GroupBox_Unused_Index_Image.Name = "Friend_Option_GroupBox_Unused_Index_Image"
        Me.Friend_Option_GroupBox_Unused_Index_Image.Size = New System.Drawing.Size(391, 104)
        Me.Friend_Option_GroupBox_Unused_Index_Image.TabIndex = 16
        Me.Friend_Option_GroupBox_Unused_Index_Image.TabStop = False
        Me.Friend_Option_GroupBox_Unused_Index_Image.Text = "＜未使用インデックスのイメージ＞"
        '
        'Friend_Unused_Index_Image_Panel
        '
        Me.Friend_Unused_Index_Image_Panel.Controls.Add(Me.Friend_Unused_Index_Button)
        Me.Friend_Unused_Index_Image_Panel.Controls.Add(Me.Friend_Unused_Index_Image_Button)
        Me.Friend_Unused_Index_Image_Panel.Location = New System.Drawing.Point(13, 18)
        Me.Friend_Unused_Index_Image_Panel.Name = "Friend_Unused_Index_Image_Panel"
        Me.Friend_Unused_Index_Image_Panel.Size = New System.Drawing.Size(324, 55)
        Me.Friend_Unused_Index_Image_Panel.TabIndex = 0
        '
        'Friend_Unused_Index_Button
        '
        Me.Friend_Unused_Index_Button.BackColor = System.Drawing.Color.RosyBrown
        Me.Friend_Unused_Index_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Unused_Index_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Unused_Index_Button.Location = New System.Drawing.Point(24, 0)
        Me.Friend_Unused_Index_Button.Name = "Friend_Unused_Index_Button"
        Me.Friend_Unused_Index_Button.Size = New System.Drawing.Size(300, 55)
        Me.Friend_Unused_Index_Button.TabIndex = 1
        Me.Friend_Unused_Index_Button.Text = "未使用"
        Me.Friend_Unused_Index_Button.UseVisualStyleBackColor = False
        '
        'Friend_Unused_Index_Image_Button
        '
        Me.Friend_Unused_Index_Image_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Unused_Index_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Unused_Index_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Unused_Index_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Unused_Index_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Unused_Index_Image_Button.Name = "Friend_Unused_Index_Image_Button"
        Me.Friend_Unused_Index_Image_Button.Size = New System.Drawing.Size(24, 55)
        Me.Friend_Unused_Index_Image_Button.TabIndex = 0
        Me.Friend_Unused_Index_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Option_GroupBox_Unused_Index_Size
        '
        Me.Friend_Option_GroupBox_Unused_Index_Size.Controls.Add(Me.Friend_Unused_Index_Size_X_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Controls.Add(Me.Friend_Unused_Index_Size_S_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Controls.Add(Me.Friend_Unused_Index_Size_M_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Controls.Add(Me.Friend_Unused_Index_Size_L_RadioButton)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Controls.Add(Me.Label20)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Controls.Add(Me.Friend_Unused_Index_Size_NumericUpDown)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Unused_Index_Size.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Unused_Index_Size.Location = New System.Drawing.Point(6, 16)
        Me.Friend_Option_GroupBox_Unused_Index_Size.Name = "Friend_Option_GroupBox_Unused_Index_Size"
        Me.Friend_Option_GroupBox_Unused_Index_Size.Size = New System.Drawing.Size(391, 62)
        Me.Friend_Option_GroupBox_Unused_Index_Size.TabIndex = 6
        Me.Friend_Option_GroupBox_Unused_Index_Size.TabStop = False
        Me.Friend_Option_GroupBox_Unused_Index_Size.Text = "＜インデックスのサイズ＞"
        '
        'Friend_Unused_Index_Size_X_RadioButton
        '
        Me.Friend_Unused_Index_Size_X_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Size_X_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Unused_Index_Size_X_RadioButton.Location = New System.Drawing.Point(220, 16)
        Me.Friend_Unused_Index_Size_X_RadioButton.Name = "Friend_Unused_Index_Size_X_RadioButton"
        Me.Friend_Unused_Index_Size_X_RadioButton.Size = New System.Drawing.Size(64, 16)
        Me.Friend_Unused_Index_Size_X_RadioButton.TabIndex = 7
        Me.Friend_Unused_Index_Size_X_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Size_X_RadioButton.Text = "Ｘサイズ"
        Me.Friend_Unused_Index_Size_X_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Size_S_RadioButton
        '
        Me.Friend_Unused_Index_Size_S_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Size_S_RadioButton.Location = New System.Drawing.Point(12, 16)
        Me.Friend_Unused_Index_Size_S_RadioButton.Name = "Friend_Unused_Index_Size_S_RadioButton"
        Me.Friend_Unused_Index_Size_S_RadioButton.Size = New System.Drawing.Size(65, 16)
        Me.Friend_Unused_Index_Size_S_RadioButton.TabIndex = 5
        Me.Friend_Unused_Index_Size_S_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Size_S_RadioButton.Text = "Ｓサイズ"
        Me.Friend_Unused_Index_Size_S_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Size_M_RadioButton
        '
        Me.Friend_Unused_Index_Size_M_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Size_M_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Unused_Index_Size_M_RadioButton.Location = New System.Drawing.Point(80, 16)
        Me.Friend_Unused_Index_Size_M_RadioButton.Name = "Friend_Unused_Index_Size_M_RadioButton"
        Me.Friend_Unused_Index_Size_M_RadioButton.Size = New System.Drawing.Size(67, 16)
        Me.Friend_Unused_Index_Size_M_RadioButton.TabIndex = 6
        Me.Friend_Unused_Index_Size_M_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Size_M_RadioButton.Text = "Ｍサイズ"
        Me.Friend_Unused_Index_Size_M_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Unused_Index_Size_L_RadioButton
        '
        Me.Friend_Unused_Index_Size_L_RadioButton.AutoSize = True
        Me.Friend_Unused_Index_Size_L_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Unused_Index_Size_L_RadioButton.Location = New System.Drawing.Point(152, 16)
        Me.Friend_Unused_Index_Size_L_RadioButton.Name = "Friend_Unused_Index_Size_L_RadioButton"
        Me.Friend_Unused_Index_Size_L_RadioButton.Size = New System.Drawing.Size(64, 16)
        Me.Friend_Unused_Index_Size_L_RadioButton.TabIndex = 4
        Me.Friend_Unused_Index_Size_L_RadioButton.TabStop = True
        Me.Friend_Unused_Index_Size_L_RadioButton.Text = "Ｌサイズ"
        Me.Friend_Unused_Index_Size_L_RadioButton.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(78, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(211, 12)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "横サイズ（ 100, 150, 200, 250 ,300 ）"
        '
        'Friend_Unused_Index_Size_NumericUpDown
        '
        Me.Friend_Unused_Index_Size_NumericUpDown.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Friend_Unused_Index_Size_NumericUpDown.Location = New System.Drawing.Point(12, 35)
        Me.Friend_Unused_Index_Size_NumericUpDown.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.Friend_Unused_Index_Size_NumericUpDown.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Friend_Unused_Index_Size_NumericUpDown.Name = "Friend_Unused_Index_Size_NumericUpDown"
        Me.Friend_Unused_Index_Size_NumericUpDown.Size = New System.Drawing.Size(60, 19)
        Me.Friend_Unused_Index_Size_NumericUpDown.TabIndex = 2
        Me.Friend_Unused_Index_Size_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Unused_Index_Size_NumericUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Fruend_Option_Form_Menu_Panel
        '
        Me.Fruend_Option_Form_Menu_Panel.BackColor = System.Drawing.Color.Gray
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Friend_Option_Unused_Button)
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Fruend_Option_Form_Menu_03_Panel)
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Friend_Option_Index_2_Button)
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Fruend_Option_Form_Menu_02_Panel)
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Friend_Option_Index_1_Button)
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Fruend_Option_Form_Menu_01_Panel)
        Me.Fruend_Option_Form_Menu_Panel.Controls.Add(Me.Friend_Option_Menu_Button)
        Me.Fruend_Option_Form_Menu_Panel.Dock = System.Windows.Forms.DockStyle.Left
        Me.Fruend_Option_Form_Menu_Panel.Location = New System.Drawing.Point(0, 30)
        Me.Fruend_Option_Form_Menu_Panel.Name = "Fruend_Option_Form_Menu_Panel"
        Me.Fruend_Option_Form_Menu_Panel.Size = New System.Drawing.Size(26, 1129)
        Me.Fruend_Option_Form_Menu_Panel.TabIndex = 2
        '
        'Friend_Option_Unused_Button
        '
        Me.Friend_Option_Unused_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Option_Unused_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Option_Unused_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Option_Unused_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_Unused_Button.Location = New System.Drawing.Point(0, 420)
        Me.Friend_Option_Unused_Button.Name = "Friend_Option_Unused_Button"
        Me.Friend_Option_Unused_Button.Size = New System.Drawing.Size(26, 134)
        Me.Friend_Option_Unused_Button.TabIndex = 3
        Me.Friend_Option_Unused_Button.Text = "未" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "用" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "イ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ッ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ク" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ス"
        Me.Friend_Option_Unused_Button.UseVisualStyleBackColor = False
        '
        'Fruend_Option_Form_Menu_03_Panel
        '
        Me.Fruend_Option_Form_Menu_03_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Fruend_Option_Form_Menu_03_Panel.Location = New System.Drawing.Point(0, 414)
        Me.Fruend_Option_Form_Menu_03_Panel.Name = "Fruend_Option_Form_Menu_03_Panel"
        Me.Fruend_Option_Form_Menu_03_Panel.Size = New System.Drawing.Size(26, 6)
        Me.Fruend_Option_Form_Menu_03_Panel.TabIndex = 19
        '
        'Friend_Option_Index_2_Button
        '
        Me.Friend_Option_Index_2_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Option_Index_2_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Option_Index_2_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Option_Index_2_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_Index_2_Button.Location = New System.Drawing.Point(0, 280)
        Me.Friend_Option_Index_2_Button.Name = "Friend_Option_Index_2_Button"
        Me.Friend_Option_Index_2_Button.Size = New System.Drawing.Size(26, 134)
        Me.Friend_Option_Index_2_Button.TabIndex = 2
        Me.Friend_Option_Index_2_Button.Text = "イ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ッ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ク" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ス" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ⅱ"
        Me.Friend_Option_Index_2_Button.UseVisualStyleBackColor = False
        '
        'Fruend_Option_Form_Menu_02_Panel
        '
        Me.Fruend_Option_Form_Menu_02_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Fruend_Option_Form_Menu_02_Panel.Location = New System.Drawing.Point(0, 274)
        Me.Fruend_Option_Form_Menu_02_Panel.Name = "Fruend_Option_Form_Menu_02_Panel"
        Me.Fruend_Option_Form_Menu_02_Panel.Size = New System.Drawing.Size(26, 6)
        Me.Fruend_Option_Form_Menu_02_Panel.TabIndex = 18
        '
        'Friend_Option_Index_1_Button
        '
        Me.Friend_Option_Index_1_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Option_Index_1_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Option_Index_1_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Option_Index_1_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_Index_1_Button.Location = New System.Drawing.Point(0, 140)
        Me.Friend_Option_Index_1_Button.Name = "Friend_Option_Index_1_Button"
        Me.Friend_Option_Index_1_Button.Size = New System.Drawing.Size(26, 134)
        Me.Friend_Option_Index_1_Button.TabIndex = 1
        Me.Friend_Option_Index_1_Button.Text = "イ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ン" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "デ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ッ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ク" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ス" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ⅰ"
        Me.Friend_Option_Index_1_Button.UseVisualStyleBackColor = False
        '
        'Fruend_Option_Form_Menu_01_Panel
        '
        Me.Fruend_Option_Form_Menu_01_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Fruend_Option_Form_Menu_01_Panel.Location = New System.Drawing.Point(0, 134)
        Me.Fruend_Option_Form_Menu_01_Panel.Name = "Fruend_Option_Form_Menu_01_Panel"
        Me.Fruend_Option_Form_Menu_01_Panel.Size = New System.Drawing.Size(26, 6)
        Me.Fruend_Option_Form_Menu_01_Panel.TabIndex = 17
        '
        'Friend_Option_Menu_Button
        '
        Me.Friend_Option_Menu_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Option_Menu_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Option_Menu_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Option_Menu_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_Menu_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Option_Menu_Button.Name = "Friend_Option_Menu_Button"
        Me.Friend_Option_Menu_Button.Size = New System.Drawing.Size(26, 134)
        Me.Friend_Option_Menu_Button.TabIndex = 0
        Me.Friend_Option_Menu_Button.Text = "メ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ニ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ュ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "｜" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Friend_Option_Menu_Button.UseVisualStyleBackColor = False
        '
        'Friend_Option_Menu_GroupBox
        '
        Me.Friend_Option_Menu_GroupBox.BackColor = System.Drawing.Color.Gray
        Me.Friend_Option_Menu_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Menu_Atach)
        Me.Friend_Option_Menu_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Menu_Quit)
        Me.Friend_Option_Menu_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Menu_Disply)
        Me.Friend_Option_Menu_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Menu_Msg)
        Me.Friend_Option_Menu_GroupBox.Controls.Add(Me.Friend_Option_GroupBox_Menu_Timer)
        Me.Friend_Option_Menu_GroupBox.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_Menu_GroupBox.Location = New System.Drawing.Point(5, 5)
        Me.Friend_Option_Menu_GroupBox.Name = "Friend_Option_Menu_GroupBox"
        Me.Friend_Option_Menu_GroupBox.Size = New System.Drawing.Size(404, 548)
        Me.Friend_Option_Menu_GroupBox.TabIndex = 23
        Me.Friend_Option_Menu_GroupBox.TabStop = False
        Me.Friend_Option_Menu_GroupBox.Text = "＜メニューオプション＞"
        '
        'Friend_Option_Index_1_Panel
        '
        Me.Friend_Option_Index_1_Panel.BackColor = System.Drawing.Color.Gray
        Me.Friend_Option_Index_1_Panel.Controls.Add(Me.Friend_Option_GroupBox_Index_1)
        Me.Friend_Option_Index_1_Panel.Location = New System.Drawing.Point(32, 30)
        Me.Friend_Option_Index_1_Panel.Name = "Friend_Option_Index_1_Panel"
        Me.Friend_Option_Index_1_Panel.Size = New System.Drawing.Size(414, 560)
        Me.Friend_Option_Index_1_Panel.TabIndex = 3
        '
        'Friend_Option_GroupBox_Index_1
        '
        Me.Friend_Option_GroupBox_Index_1.Controls.Add(Me.Friend_Option_GroupBox_Index_1_History)
        Me.Friend_Option_GroupBox_Index_1.Controls.Add(Me.Friend_Option_GroupBox_Index_1_Page_Mode)
        Me.Friend_Option_GroupBox_Index_1.Controls.Add(Me.Friend_Option_GroupBox_Index_1_Filer_Mode)
        Me.Friend_Option_GroupBox_Index_1.Controls.Add(Me.Friend_Option_GroupBox_Index_1_Windows)
        Me.Friend_Option_GroupBox_Index_1.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_1.Location = New System.Drawing.Point(5, 5)
        Me.Friend_Option_GroupBox_Index_1.Name = "Friend_Option_GroupBox_Index_1"
        Me.Friend_Option_GroupBox_Index_1.Size = New System.Drawing.Size(404, 548)
        Me.Friend_Option_GroupBox_Index_1.TabIndex = 0
        Me.Friend_Option_GroupBox_Index_1.TabStop = False
        Me.Friend_Option_GroupBox_Index_1.Text = "＜インデックスⅠのオプション＞"
        '
        'Friend_Option_GroupBox_Index_1_History
        '
        Me.Friend_Option_GroupBox_Index_1_History.Controls.Add(Me.Friend_Option_History_Label)
        Me.Friend_Option_GroupBox_Index_1_History.Controls.Add(Me.Friend_Option_History_Entry_NumericUpDown)
        Me.Friend_Option_GroupBox_Index_1_History.Controls.Add(Me.Friend_Option_History_CheckBox)
        Me.Friend_Option_GroupBox_Index_1_History.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_1_History.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_1_History.Location = New System.Drawing.Point(7, 463)
        Me.Friend_Option_GroupBox_Index_1_History.Name = "Friend_Option_GroupBox_Index_1_History"
        Me.Friend_Option_GroupBox_Index_1_History.Size = New System.Drawing.Size(390, 64)
        Me.Friend_Option_GroupBox_Index_1_History.TabIndex = 20
        Me.Friend_Option_GroupBox_Index_1_History.TabStop = False
        Me.Friend_Option_GroupBox_Index_1_History.Text = "＜アクセス履歴の取得＞"
        '
        'Friend_Option_History_Label
        '
        Me.Friend_Option_History_Label.AutoSize = True
        Me.Friend_Option_History_Label.Location = New System.Drawing.Point(88, 40)
        Me.Friend_Option_History_Label.Name = "Friend_Option_History_Label"
        Me.Friend_Option_History_Label.Size = New System.Drawing.Size(291, 12)
        Me.Friend_Option_History_Label.TabIndex = 4
        Me.Friend_Option_History_Label.Text = "アクセス履歴のエントリー数を設定します。（30 ～ 150）"
        '
        'Friend_Option_History_Entry_NumericUpDown
        '
        Me.Friend_Option_History_Entry_NumericUpDown.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_History_Entry_NumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Friend_Option_History_Entry_NumericUpDown.Location = New System.Drawing.Point(22, 36)
        Me.Friend_Option_History_Entry_NumericUpDown.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.Friend_Option_History_Entry_NumericUpDown.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.Friend_Option_History_Entry_NumericUpDown.Name = "Friend_Option_History_Entry_NumericUpDown"
        Me.Friend_Option_History_Entry_NumericUpDown.Size = New System.Drawing.Size(60, 20)
        Me.Friend_Option_History_Entry_NumericUpDown.TabIndex = 3
        Me.Friend_Option_History_Entry_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Option_History_Entry_NumericUpDown.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Friend_Option_History_CheckBox
        '
        Me.Friend_Option_History_CheckBox.AutoSize = True
        Me.Friend_Option_History_CheckBox.Location = New System.Drawing.Point(11, 15)
        Me.Friend_Option_History_CheckBox.Name = "Friend_Option_History_CheckBox"
        Me.Friend_Option_History_CheckBox.Size = New System.Drawing.Size(239, 16)
        Me.Friend_Option_History_CheckBox.TabIndex = 0
        Me.Friend_Option_History_CheckBox.Text = "アクセス履歴を取得し、インデックスに展開"
        Me.Friend_Option_History_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Option_GroupBox_Index_1_Page_Mode
        '
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Controls.Add(Me.Label7)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Controls.Add(Me.Friend_Index_Group_RadioButton)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Controls.Add(Me.Friend_Index_Page_RadioButton)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Controls.Add(Me.Friend_Option_Lin_Label1)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Location = New System.Drawing.Point(7, 16)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Name = "Friend_Option_GroupBox_Index_1_Page_Mode"
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Size = New System.Drawing.Size(389, 144)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.TabIndex = 19
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.TabStop = False
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.Text = "＜インデックスの管理＞"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(335, 36)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "ページ管理モードは「グループアンカー」を無効にして表示します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インデックスの追加はインデックスの最後に追加されます。" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インデックスの移動はページ管理を超えて実行されます。"
        '
        'Friend_Index_Group_RadioButton
        '
        Me.Friend_Index_Group_RadioButton.AutoSize = True
        Me.Friend_Index_Group_RadioButton.Location = New System.Drawing.Point(12, 72)
        Me.Friend_Index_Group_RadioButton.Name = "Friend_Index_Group_RadioButton"
        Me.Friend_Index_Group_RadioButton.Size = New System.Drawing.Size(226, 16)
        Me.Friend_Index_Group_RadioButton.TabIndex = 11
        Me.Friend_Index_Group_RadioButton.TabStop = True
        Me.Friend_Index_Group_RadioButton.Text = "インデックスをグループ管理モードに設定"
        Me.Friend_Index_Group_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Page_RadioButton
        '
        Me.Friend_Index_Page_RadioButton.AutoSize = True
        Me.Friend_Index_Page_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Index_Page_RadioButton.Name = "Friend_Index_Page_RadioButton"
        Me.Friend_Index_Page_RadioButton.Size = New System.Drawing.Size(217, 16)
        Me.Friend_Index_Page_RadioButton.TabIndex = 10
        Me.Friend_Index_Page_RadioButton.TabStop = True
        Me.Friend_Index_Page_RadioButton.Text = "インデックスをページ管理モードに設定"
        Me.Friend_Index_Page_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Option_Lin_Label1
        '
        Me.Friend_Option_Lin_Label1.AutoSize = True
        Me.Friend_Option_Lin_Label1.Location = New System.Drawing.Point(19, 89)
        Me.Friend_Option_Lin_Label1.Name = "Friend_Option_Lin_Label1"
        Me.Friend_Option_Lin_Label1.Size = New System.Drawing.Size(316, 48)
        Me.Friend_Option_Lin_Label1.TabIndex = 8
        Me.Friend_Option_Lin_Label1.Text = "グループ管理モードは「グループアンカー」を有効にします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（グループアンカーでページ切替）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インデックスの追加は表示中グループの最後に追加されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インデックスの移動はグループ管理を超えて実行されます。"
        '
        'Friend_Option_GroupBox_Index_1_Filer_Mode
        '
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Controls.Add(Me.Label1)
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Controls.Add(Me.Friend_Option_Friend_Shortcut_CheckBox)
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Location = New System.Drawing.Point(6, 164)
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Name = "Friend_Option_GroupBox_Index_1_Filer_Mode"
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Size = New System.Drawing.Size(390, 90)
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.TabIndex = 17
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.TabStop = False
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.Text = "＜Friend of Shortcut_ファイラーとの連携＞"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(353, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ドライブやフォルタが登録されたインデックスは「Friend of Shortcut_" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイラー」と連携します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "連携のチェックをリセットしますとドライ" &
    "ブやフォルタが登録された" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "インデックスは「Windowsエクスポーラ」でアクセスします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Friend_Option_Friend_Shortcut_CheckBox
        '
        Me.Friend_Option_Friend_Shortcut_CheckBox.AutoSize = True
        Me.Friend_Option_Friend_Shortcut_CheckBox.Location = New System.Drawing.Point(11, 15)
        Me.Friend_Option_Friend_Shortcut_CheckBox.Name = "Friend_Option_Friend_Shortcut_CheckBox"
        Me.Friend_Option_Friend_Shortcut_CheckBox.Size = New System.Drawing.Size(247, 16)
        Me.Friend_Option_Friend_Shortcut_CheckBox.TabIndex = 0
        Me.Friend_Option_Friend_Shortcut_CheckBox.Text = "「Friend of Shortcut_ファイラー」との連携"
        Me.Friend_Option_Friend_Shortcut_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Option_Index_2_Panel
        '
        Me.Friend_Option_Index_2_Panel.BackColor = System.Drawing.Color.Gray
        Me.Friend_Option_Index_2_Panel.Controls.Add(Me.Friend_Option_GroupBox_Index_2)
        Me.Friend_Option_Index_2_Panel.Location = New System.Drawing.Point(447, 30)
        Me.Friend_Option_Index_2_Panel.Name = "Friend_Option_Index_2_Panel"
        Me.Friend_Option_Index_2_Panel.Size = New System.Drawing.Size(414, 560)
        Me.Friend_Option_Index_2_Panel.TabIndex = 4
        '
        'Friend_Option_GroupBox_Index_2
        '
        Me.Friend_Option_GroupBox_Index_2.Controls.Add(Me.Friend_Option_GroupBox_Index_2_Index_Timer)
        Me.Friend_Option_GroupBox_Index_2.Controls.Add(Me.Friend_Option_GroupBox_Index_2_Index_Mode)
        Me.Friend_Option_GroupBox_Index_2.Controls.Add(Me.Friend_Option_GroupBox_Index_2_Font)
        Me.Friend_Option_GroupBox_Index_2.ForeColor = System.Drawing.Color.White
        Me.Friend_Option_GroupBox_Index_2.Location = New System.Drawing.Point(5, 6)
        Me.Friend_Option_GroupBox_Index_2.Name = "Friend_Option_GroupBox_Index_2"
        Me.Friend_Option_GroupBox_Index_2.Size = New System.Drawing.Size(404, 548)
        Me.Friend_Option_GroupBox_Index_2.TabIndex = 0
        Me.Friend_Option_GroupBox_Index_2.TabStop = False
        Me.Friend_Option_GroupBox_Index_2.Text = "＜インデックスⅡのオプション＞"
        '
        'Friend_Option_Unused_Panel
        '
        Me.Friend_Option_Unused_Panel.BackColor = System.Drawing.Color.Gray
        Me.Friend_Option_Unused_Panel.Controls.Add(Me.Friend_Option_Unused_GroupBox)
        Me.Friend_Option_Unused_Panel.Location = New System.Drawing.Point(446, 593)
        Me.Friend_Option_Unused_Panel.Name = "Friend_Option_Unused_Panel"
        Me.Friend_Option_Unused_Panel.Size = New System.Drawing.Size(414, 560)
        Me.Friend_Option_Unused_Panel.TabIndex = 24
        '
        'Friend_Option_Menu_Panel
        '
        Me.Friend_Option_Menu_Panel.BackColor = System.Drawing.Color.Gray
        Me.Friend_Option_Menu_Panel.Controls.Add(Me.Friend_Option_Menu_GroupBox)
        Me.Friend_Option_Menu_Panel.Location = New System.Drawing.Point(31, 593)
        Me.Friend_Option_Menu_Panel.Name = "Friend_Option_Menu_Panel"
        Me.Friend_Option_Menu_Panel.Size = New System.Drawing.Size(414, 560)
        Me.Friend_Option_Menu_Panel.TabIndex = 25
        '
        'Friend_Option_HDR_Panel
        '
        Me.Friend_Option_HDR_Panel.BackColor = System.Drawing.Color.Silver
        Me.Friend_Option_HDR_Panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Option_HDR_Panel.Controls.Add(Me.Label22)
        Me.Friend_Option_HDR_Panel.Controls.Add(Me.Friend_Menu_Option_Close_Button)
        Me.Friend_Option_HDR_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Option_HDR_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Option_HDR_Panel.Name = "Friend_Option_HDR_Panel"
        Me.Friend_Option_HDR_Panel.Size = New System.Drawing.Size(861, 30)
        Me.Friend_Option_HDR_Panel.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(103, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(171, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "＜オプションの設定メニュー＞"
        '
        'Friend_Menu_Option_Close_Button
        '
        Me.Friend_Menu_Option_Close_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Menu_Option_Close_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Menu_Option_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Option_Close_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Option_Close_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Option_Close_Button.Location = New System.Drawing.Point(789, 0)
        Me.Friend_Menu_Option_Close_Button.Name = "Friend_Menu_Option_Close_Button"
        Me.Friend_Menu_Option_Close_Button.Size = New System.Drawing.Size(72, 30)
        Me.Friend_Menu_Option_Close_Button.TabIndex = 4
        Me.Friend_Menu_Option_Close_Button.Text = "閉じる"
        Me.Friend_Menu_Option_Close_Button.UseVisualStyleBackColor = False
        '
        'Friend_Option_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(861, 1159)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Option_Menu_Panel)
        Me.Controls.Add(Me.Friend_Option_Unused_Panel)
        Me.Controls.Add(Me.Friend_Option_Index_1_Panel)
        Me.Controls.Add(Me.Friend_Option_Index_2_Panel)
        Me.Controls.Add(Me.Fruend_Option_Form_Menu_Panel)
        Me.Controls.Add(Me.Friend_Option_HDR_Panel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Friend_Option_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Option_Form"
        Me.Friend_Option_GroupBox_Menu_Quit.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Menu_Quit.PerformLayout()
        Me.Friend_Option_GroupBox_Menu_Msg.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Menu_Msg.PerformLayout()
        Me.Friend_Option_GroupBox_Menu_Timer.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Menu_Timer.PerformLayout()
        CType(Me.Friend_Menu_Short_Msg_OpenNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Menu_Sub_Open_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Menu_Open_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Option_GroupBox_Menu_Disply.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Menu_Disply.PerformLayout()
        Me.Friend_Option_GroupBox_Menu_Atach.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Menu_Atach.PerformLayout()
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2_Index_Timer.PerformLayout()
        CType(Me.Friend_Index_Close_Check_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Open_Use_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Option_GroupBox_Index_2_W_Size.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2_W_Size.PerformLayout()
        CType(Me.Friend_Index_Width_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Option_GroupBox_Index_2_H_Size.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2_H_Size.PerformLayout()
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2_Index_Mode.PerformLayout()
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2_ALL_Update.PerformLayout()
        Me.Friend_Option_GroupBox_Index_2_Font.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2_Font.PerformLayout()
        CType(Me.Friend_Index_Font_100_X_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_095_X_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_090_X_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_100_M_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_100_L_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_100_S_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_095_M_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_095_L_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_095_S_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_090_M_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_090_L_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Index_Font_090_S_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Option_GroupBox_Index_1_Windows.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_1_Windows.PerformLayout()
        Me.Friend_Option_Unused_GroupBox.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Mode.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Mode.PerformLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Color.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Color.PerformLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Icon.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Icon.PerformLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Text.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Text.PerformLayout()
        Me.Friend_Option_GroupBox_Unused_Index_Image.ResumeLayout(False)
        Me.Friend_Unused_Index_Image_Panel.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Size.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Unused_Index_Size.PerformLayout()
        CType(Me.Friend_Unused_Index_Size_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Fruend_Option_Form_Menu_Panel.ResumeLayout(False)
        Me.Friend_Option_Menu_GroupBox.ResumeLayout(False)
        Me.Friend_Option_Index_1_Panel.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_1.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_1_History.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_1_History.PerformLayout()
        CType(Me.Friend_Option_History_Entry_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_1_Page_Mode.PerformLayout()
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_1_Filer_Mode.PerformLayout()
        Me.Friend_Option_Index_2_Panel.ResumeLayout(False)
        Me.Friend_Option_GroupBox_Index_2.ResumeLayout(False)
        Me.Friend_Option_Unused_Panel.ResumeLayout(False)
        Me.Friend_Option_Menu_Panel.ResumeLayout(False)
        Me.Friend_Option_HDR_Panel.ResumeLayout(False)
        Me.Friend_Option_HDR_Panel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
