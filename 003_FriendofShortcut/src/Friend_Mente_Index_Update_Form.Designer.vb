<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Mente_Index_Update_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Mente_Index_Update_Form))
        Me.Friend_Index_Button = New System.Windows.Forms.Button()
        Me.Friend_Index_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Index_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Updata_GroupBox_Image = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Height_S_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Height_M_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Height_L_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Friend_Index_Width_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Friend_Update_GroupBox_Index_Size = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Height_X_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Friend_Update_GroupBox_Index_Icon = New System.Windows.Forms.GroupBox()
        Me.Friend_Index_Icon_Prog_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Icon_ListView = New System.Windows.Forms.ListView()
        Me.Friend_Index_Icon_Button = New System.Windows.Forms.Button()
        Me.Friend_Index_Icon_Image_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Icon_Folder_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Index_Icon_ABC_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Update_GroupBox_Data_Image = New System.Windows.Forms.GroupBox()
        Me.Friend_Update_Lin_Dir_File_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Mente_Fuka_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Mente_Comment_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Update_Lin_File_Dir_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Update_Lin_Path_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Update_GroupBox_Color = New System.Windows.Forms.GroupBox()
        Me.Friend_Update_Image_Select_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_Image_After_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_Image_Before_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_GroupBox_Comment_Update = New System.Windows.Forms.GroupBox()
        Me.Friend_Update_Form_Comm_Label = New System.Windows.Forms.Label()
        Me.Friend_Update_Image_Comment_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_Image_Comment_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Update_Image_Comment_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Update_Form_キャンセル_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_Form_反映_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_Form_リセット_Button = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Friend_Update_Form_移動_Button = New System.Windows.Forms.Button()
        Me.Friend_Update_Form_Page_Label = New System.Windows.Forms.Label()
        Me.Friend_Update_Form_Msg_Label = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Index_Panel.SuspendLayout()
        Me.Friend_Updata_GroupBox_Image.SuspendLayout()
        CType(Me.Friend_Index_Width_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Friend_Update_GroupBox_Index_Size.SuspendLayout()
        Me.Friend_Update_GroupBox_Index_Icon.SuspendLayout()
        Me.Friend_Update_GroupBox_Data_Image.SuspendLayout()
        Me.Friend_Update_GroupBox_Color.SuspendLayout()
        Me.Friend_Update_GroupBox_Comment_Update.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Index_Button
        '
        Me.Friend_Index_Button.BackColor = System.Drawing.Color.Indigo
        Me.Friend_Index_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Index_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Index_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Index_Button.Location = New System.Drawing.Point(24, 0)
        Me.Friend_Index_Button.Name = "Friend_Index_Button"
        Me.Friend_Index_Button.Size = New System.Drawing.Size(670, 78)
        Me.Friend_Index_Button.TabIndex = 1
        Me.Friend_Index_Button.Text = "0000000001111111111222222222233333333334444444444555555555566666666667777777777888888888890" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "123456789012345678901234567890123456789012345678901234567890123456789012345678901234567890123456789"
        Me.Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Index_Button.UseVisualStyleBackColor = False
        '
        'Friend_Index_Image_Button
        '
        Me.Friend_Index_Image_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Index_Image_Button.BackgroundImage = CType(resources.GetObject("Friend_Index_Image_Button.BackgroundImage"), System.Drawing.Image)
        Me.Friend_Index_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Index_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Index_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Index_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Image_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Index_Image_Button.Name = "Friend_Index_Image_Button"
        Me.Friend_Index_Image_Button.Size = New System.Drawing.Size(24, 78)
        Me.Friend_Index_Image_Button.TabIndex = 0
        Me.Friend_Index_Image_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Friend_Index_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Index_Panel
        '
        Me.Friend_Index_Panel.Controls.Add(Me.Friend_Index_Button)
        Me.Friend_Index_Panel.Controls.Add(Me.Friend_Index_Image_Button)
        Me.Friend_Index_Panel.Location = New System.Drawing.Point(7, 14)
        Me.Friend_Index_Panel.Name = "Friend_Index_Panel"
        Me.Friend_Index_Panel.Size = New System.Drawing.Size(694, 78)
        Me.Friend_Index_Panel.TabIndex = 1
        '
        'Friend_Updata_GroupBox_Image
        '
        Me.Friend_Updata_GroupBox_Image.BackColor = System.Drawing.Color.DimGray
        Me.Friend_Updata_GroupBox_Image.Controls.Add(Me.Friend_Index_Panel)
        Me.Friend_Updata_GroupBox_Image.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Updata_GroupBox_Image.ForeColor = System.Drawing.Color.White
        Me.Friend_Updata_GroupBox_Image.Location = New System.Drawing.Point(5, 27)
        Me.Friend_Updata_GroupBox_Image.Name = "Friend_Updata_GroupBox_Image"
        Me.Friend_Updata_GroupBox_Image.Size = New System.Drawing.Size(744, 97)
        Me.Friend_Updata_GroupBox_Image.TabIndex = 13
        Me.Friend_Updata_GroupBox_Image.TabStop = False
        Me.Friend_Updata_GroupBox_Image.Text = "＜インデックスのイメージ＞"
        '
        'Friend_Index_Height_S_RadioButton
        '
        Me.Friend_Index_Height_S_RadioButton.AutoSize = True
        Me.Friend_Index_Height_S_RadioButton.Location = New System.Drawing.Point(14, 32)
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
        Me.Friend_Index_Height_M_RadioButton.Location = New System.Drawing.Point(14, 49)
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
        Me.Friend_Index_Height_L_RadioButton.Location = New System.Drawing.Point(14, 66)
        Me.Friend_Index_Height_L_RadioButton.Name = "Friend_Index_Height_L_RadioButton"
        Me.Friend_Index_Height_L_RadioButton.Size = New System.Drawing.Size(100, 16)
        Me.Friend_Index_Height_L_RadioButton.TabIndex = 4
        Me.Friend_Index_Height_L_RadioButton.TabStop = True
        Me.Friend_Index_Height_L_RadioButton.Text = "Ｌサイズ（４行）"
        Me.Friend_Index_Height_L_RadioButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "・横サイズ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Friend_Index_Width_NumericUpDown
        '
        Me.Friend_Index_Width_NumericUpDown.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Width_NumericUpDown.Increment = New Decimal(New Integer() {7, 0, 0, 0})
        Me.Friend_Index_Width_NumericUpDown.Location = New System.Drawing.Point(24, 120)
        Me.Friend_Index_Width_NumericUpDown.Maximum = New Decimal(New Integer() {706, 0, 0, 0})
        Me.Friend_Index_Width_NumericUpDown.Minimum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.Friend_Index_Width_NumericUpDown.Name = "Friend_Index_Width_NumericUpDown"
        Me.Friend_Index_Width_NumericUpDown.Size = New System.Drawing.Size(60, 20)
        Me.Friend_Index_Width_NumericUpDown.TabIndex = 2
        Me.Friend_Index_Width_NumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Friend_Index_Width_NumericUpDown.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Friend_Update_GroupBox_Index_Size
        '
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Friend_Index_Height_X_RadioButton)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Label2)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Label3)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Friend_Index_Height_S_RadioButton)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Friend_Index_Height_M_RadioButton)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Friend_Index_Height_L_RadioButton)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Label1)
        Me.Friend_Update_GroupBox_Index_Size.Controls.Add(Me.Friend_Index_Width_NumericUpDown)
        Me.Friend_Update_GroupBox_Index_Size.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_GroupBox_Index_Size.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_GroupBox_Index_Size.Location = New System.Drawing.Point(5, 131)
        Me.Friend_Update_GroupBox_Index_Size.Name = "Friend_Update_GroupBox_Index_Size"
        Me.Friend_Update_GroupBox_Index_Size.Size = New System.Drawing.Size(159, 147)
        Me.Friend_Update_GroupBox_Index_Size.TabIndex = 6
        Me.Friend_Update_GroupBox_Index_Size.TabStop = False
        Me.Friend_Update_GroupBox_Index_Size.Text = "＜サイズ編集＞"
        '
        'Friend_Index_Height_X_RadioButton
        '
        Me.Friend_Index_Height_X_RadioButton.AutoSize = True
        Me.Friend_Index_Height_X_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Height_X_RadioButton.Location = New System.Drawing.Point(14, 83)
        Me.Friend_Index_Height_X_RadioButton.Name = "Friend_Index_Height_X_RadioButton"
        Me.Friend_Index_Height_X_RadioButton.Size = New System.Drawing.Size(100, 16)
        Me.Friend_Index_Height_X_RadioButton.TabIndex = 15
        Me.Friend_Index_Height_X_RadioButton.TabStop = True
        Me.Friend_Index_Height_X_RadioButton.Text = "Ｘサイズ（５行）"
        Me.Friend_Index_Height_X_RadioButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(67, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "（ 300～706 ）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(7, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "・縦サイズ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Friend_Update_GroupBox_Index_Icon
        '
        Me.Friend_Update_GroupBox_Index_Icon.Controls.Add(Me.Friend_Index_Icon_Prog_RadioButton)
        Me.Friend_Update_GroupBox_Index_Icon.Controls.Add(Me.Friend_Index_Icon_ListView)
        Me.Friend_Update_GroupBox_Index_Icon.Controls.Add(Me.Friend_Index_Icon_Button)
        Me.Friend_Update_GroupBox_Index_Icon.Controls.Add(Me.Friend_Index_Icon_Image_RadioButton)
        Me.Friend_Update_GroupBox_Index_Icon.Controls.Add(Me.Friend_Index_Icon_Folder_RadioButton)
        Me.Friend_Update_GroupBox_Index_Icon.Controls.Add(Me.Friend_Index_Icon_ABC_RadioButton)
        Me.Friend_Update_GroupBox_Index_Icon.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_GroupBox_Index_Icon.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_GroupBox_Index_Icon.Location = New System.Drawing.Point(170, 131)
        Me.Friend_Update_GroupBox_Index_Icon.Name = "Friend_Update_GroupBox_Index_Icon"
        Me.Friend_Update_GroupBox_Index_Icon.Size = New System.Drawing.Size(201, 147)
        Me.Friend_Update_GroupBox_Index_Icon.TabIndex = 14
        Me.Friend_Update_GroupBox_Index_Icon.TabStop = False
        Me.Friend_Update_GroupBox_Index_Icon.Text = "＜アイコンの編集＞"
        '
        'Friend_Index_Icon_Prog_RadioButton
        '
        Me.Friend_Index_Icon_Prog_RadioButton.AutoSize = True
        Me.Friend_Index_Icon_Prog_RadioButton.Location = New System.Drawing.Point(9, 72)
        Me.Friend_Index_Icon_Prog_RadioButton.Name = "Friend_Index_Icon_Prog_RadioButton"
        Me.Friend_Index_Icon_Prog_RadioButton.Size = New System.Drawing.Size(62, 16)
        Me.Friend_Index_Icon_Prog_RadioButton.TabIndex = 9
        Me.Friend_Index_Icon_Prog_RadioButton.TabStop = True
        Me.Friend_Index_Icon_Prog_RadioButton.Text = "拡張子"
        Me.Friend_Index_Icon_Prog_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Icon_ListView
        '
        Me.Friend_Index_Icon_ListView.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Index_Icon_ListView.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Index_Icon_ListView.HideSelection = False
        Me.Friend_Index_Icon_ListView.Location = New System.Drawing.Point(77, 16)
        Me.Friend_Index_Icon_ListView.Name = "Friend_Index_Icon_ListView"
        Me.Friend_Index_Icon_ListView.Size = New System.Drawing.Size(116, 123)
        Me.Friend_Index_Icon_ListView.TabIndex = 8
        Me.Friend_Index_Icon_ListView.UseCompatibleStateImageBehavior = False
        '
        'Friend_Index_Icon_Button
        '
        Me.Friend_Index_Icon_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Index_Icon_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Index_Icon_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Index_Icon_Button.Location = New System.Drawing.Point(17, 16)
        Me.Friend_Index_Icon_Button.Name = "Friend_Index_Icon_Button"
        Me.Friend_Index_Icon_Button.Size = New System.Drawing.Size(45, 45)
        Me.Friend_Index_Icon_Button.TabIndex = 7
        Me.Friend_Index_Icon_Button.Text = "ｱｲｺﾝ"
        Me.Friend_Index_Icon_Button.UseVisualStyleBackColor = False
        '
        'Friend_Index_Icon_Image_RadioButton
        '
        Me.Friend_Index_Icon_Image_RadioButton.AutoSize = True
        Me.Friend_Index_Icon_Image_RadioButton.Location = New System.Drawing.Point(9, 88)
        Me.Friend_Index_Icon_Image_RadioButton.Name = "Friend_Index_Icon_Image_RadioButton"
        Me.Friend_Index_Icon_Image_RadioButton.Size = New System.Drawing.Size(64, 16)
        Me.Friend_Index_Icon_Image_RadioButton.TabIndex = 5
        Me.Friend_Index_Icon_Image_RadioButton.TabStop = True
        Me.Friend_Index_Icon_Image_RadioButton.Text = "イメージ"
        Me.Friend_Index_Icon_Image_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Icon_Folder_RadioButton
        '
        Me.Friend_Index_Icon_Folder_RadioButton.AutoSize = True
        Me.Friend_Index_Icon_Folder_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Icon_Folder_RadioButton.Location = New System.Drawing.Point(9, 104)
        Me.Friend_Index_Icon_Folder_RadioButton.Name = "Friend_Index_Icon_Folder_RadioButton"
        Me.Friend_Index_Icon_Folder_RadioButton.Size = New System.Drawing.Size(62, 16)
        Me.Friend_Index_Icon_Folder_RadioButton.TabIndex = 6
        Me.Friend_Index_Icon_Folder_RadioButton.TabStop = True
        Me.Friend_Index_Icon_Folder_RadioButton.Text = "フォルダ"
        Me.Friend_Index_Icon_Folder_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Index_Icon_ABC_RadioButton
        '
        Me.Friend_Index_Icon_ABC_RadioButton.AutoSize = True
        Me.Friend_Index_Icon_ABC_RadioButton.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Icon_ABC_RadioButton.Location = New System.Drawing.Point(9, 120)
        Me.Friend_Index_Icon_ABC_RadioButton.Name = "Friend_Index_Icon_ABC_RadioButton"
        Me.Friend_Index_Icon_ABC_RadioButton.Size = New System.Drawing.Size(53, 16)
        Me.Friend_Index_Icon_ABC_RadioButton.TabIndex = 4
        Me.Friend_Index_Icon_ABC_RadioButton.TabStop = True
        Me.Friend_Index_Icon_ABC_RadioButton.Text = "ＡＢＣ"
        Me.Friend_Index_Icon_ABC_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Update_GroupBox_Data_Image
        '
        Me.Friend_Update_GroupBox_Data_Image.Controls.Add(Me.Friend_Update_Lin_Dir_File_RadioButton)
        Me.Friend_Update_GroupBox_Data_Image.Controls.Add(Me.Friend_Mente_Fuka_CheckBox)
        Me.Friend_Update_GroupBox_Data_Image.Controls.Add(Me.Friend_Mente_Comment_CheckBox)
        Me.Friend_Update_GroupBox_Data_Image.Controls.Add(Me.Friend_Update_Lin_File_Dir_RadioButton)
        Me.Friend_Update_GroupBox_Data_Image.Controls.Add(Me.Friend_Update_Lin_Path_RadioButton)
        Me.Friend_Update_GroupBox_Data_Image.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_GroupBox_Data_Image.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_GroupBox_Data_Image.Location = New System.Drawing.Point(377, 131)
        Me.Friend_Update_GroupBox_Data_Image.Name = "Friend_Update_GroupBox_Data_Image"
        Me.Friend_Update_GroupBox_Data_Image.Size = New System.Drawing.Size(372, 82)
        Me.Friend_Update_GroupBox_Data_Image.TabIndex = 15
        Me.Friend_Update_GroupBox_Data_Image.TabStop = False
        Me.Friend_Update_GroupBox_Data_Image.Text = "＜表示イメージの編集＞"
        '
        'Friend_Update_Lin_Dir_File_RadioButton
        '
        Me.Friend_Update_Lin_Dir_File_RadioButton.AutoSize = True
        Me.Friend_Update_Lin_Dir_File_RadioButton.Location = New System.Drawing.Point(12, 29)
        Me.Friend_Update_Lin_Dir_File_RadioButton.Name = "Friend_Update_Lin_Dir_File_RadioButton"
        Me.Friend_Update_Lin_Dir_File_RadioButton.Size = New System.Drawing.Size(355, 16)
        Me.Friend_Update_Lin_Dir_File_RadioButton.TabIndex = 9
        Me.Friend_Update_Lin_Dir_File_RadioButton.TabStop = True
        Me.Friend_Update_Lin_Dir_File_RadioButton.Text = "ファイル名とディレクトリ情報で分けて表示（ディレクトリ→ファイル）"
        Me.Friend_Update_Lin_Dir_File_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Mente_Fuka_CheckBox
        '
        Me.Friend_Mente_Fuka_CheckBox.AutoSize = True
        Me.Friend_Mente_Fuka_CheckBox.Location = New System.Drawing.Point(23, 63)
        Me.Friend_Mente_Fuka_CheckBox.Name = "Friend_Mente_Fuka_CheckBox"
        Me.Friend_Mente_Fuka_CheckBox.Size = New System.Drawing.Size(188, 16)
        Me.Friend_Mente_Fuka_CheckBox.TabIndex = 8
        Me.Friend_Mente_Fuka_CheckBox.Text = "付加(アクセス日時)情報を表示"
        Me.Friend_Mente_Fuka_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Mente_Comment_CheckBox
        '
        Me.Friend_Mente_Comment_CheckBox.AutoSize = True
        Me.Friend_Mente_Comment_CheckBox.Location = New System.Drawing.Point(223, 63)
        Me.Friend_Mente_Comment_CheckBox.Name = "Friend_Mente_Comment_CheckBox"
        Me.Friend_Mente_Comment_CheckBox.Size = New System.Drawing.Size(110, 16)
        Me.Friend_Mente_Comment_CheckBox.TabIndex = 7
        Me.Friend_Mente_Comment_CheckBox.Text = "コメント行を表示"
        Me.Friend_Mente_Comment_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Update_Lin_File_Dir_RadioButton
        '
        Me.Friend_Update_Lin_File_Dir_RadioButton.AutoSize = True
        Me.Friend_Update_Lin_File_Dir_RadioButton.Location = New System.Drawing.Point(12, 14)
        Me.Friend_Update_Lin_File_Dir_RadioButton.Name = "Friend_Update_Lin_File_Dir_RadioButton"
        Me.Friend_Update_Lin_File_Dir_RadioButton.Size = New System.Drawing.Size(355, 16)
        Me.Friend_Update_Lin_File_Dir_RadioButton.TabIndex = 6
        Me.Friend_Update_Lin_File_Dir_RadioButton.TabStop = True
        Me.Friend_Update_Lin_File_Dir_RadioButton.Text = "ファイル名とディレクトリ情報で分けて表示（ファイル→ディレクトリ）"
        Me.Friend_Update_Lin_File_Dir_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Update_Lin_Path_RadioButton
        '
        Me.Friend_Update_Lin_Path_RadioButton.AutoSize = True
        Me.Friend_Update_Lin_Path_RadioButton.Location = New System.Drawing.Point(12, 44)
        Me.Friend_Update_Lin_Path_RadioButton.Name = "Friend_Update_Lin_Path_RadioButton"
        Me.Friend_Update_Lin_Path_RadioButton.Size = New System.Drawing.Size(206, 16)
        Me.Friend_Update_Lin_Path_RadioButton.TabIndex = 5
        Me.Friend_Update_Lin_Path_RadioButton.TabStop = True
        Me.Friend_Update_Lin_Path_RadioButton.Text = "パス情報（ファイル名を含む）で表示"
        Me.Friend_Update_Lin_Path_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Update_GroupBox_Color
        '
        Me.Friend_Update_GroupBox_Color.Controls.Add(Me.Friend_Update_Image_Select_Button)
        Me.Friend_Update_GroupBox_Color.Controls.Add(Me.Friend_Update_Image_After_Button)
        Me.Friend_Update_GroupBox_Color.Controls.Add(Me.Friend_Update_Image_Before_Button)
        Me.Friend_Update_GroupBox_Color.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_GroupBox_Color.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_GroupBox_Color.Location = New System.Drawing.Point(377, 219)
        Me.Friend_Update_GroupBox_Color.Name = "Friend_Update_GroupBox_Color"
        Me.Friend_Update_GroupBox_Color.Size = New System.Drawing.Size(372, 58)
        Me.Friend_Update_GroupBox_Color.TabIndex = 16
        Me.Friend_Update_GroupBox_Color.TabStop = False
        Me.Friend_Update_GroupBox_Color.Text = "＜背景色、フォント職の編集＞"
        '
        'Friend_Update_Image_Select_Button
        '
        Me.Friend_Update_Image_Select_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Update_Image_Select_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Image_Select_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Image_Select_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_Image_Select_Button.Location = New System.Drawing.Point(259, 18)
        Me.Friend_Update_Image_Select_Button.Name = "Friend_Update_Image_Select_Button"
        Me.Friend_Update_Image_Select_Button.Size = New System.Drawing.Size(100, 26)
        Me.Friend_Update_Image_Select_Button.TabIndex = 20
        Me.Friend_Update_Image_Select_Button.Text = "個別カラー"
        Me.Friend_Update_Image_Select_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_Image_After_Button
        '
        Me.Friend_Update_Image_After_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Update_Image_After_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Image_After_Button.Location = New System.Drawing.Point(130, 16)
        Me.Friend_Update_Image_After_Button.Name = "Friend_Update_Image_After_Button"
        Me.Friend_Update_Image_After_Button.Size = New System.Drawing.Size(118, 32)
        Me.Friend_Update_Image_After_Button.TabIndex = 9
        Me.Friend_Update_Image_After_Button.Text = "個別設定カラー"
        Me.Friend_Update_Image_After_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_Image_Before_Button
        '
        Me.Friend_Update_Image_Before_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Update_Image_Before_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Image_Before_Button.Location = New System.Drawing.Point(9, 16)
        Me.Friend_Update_Image_Before_Button.Name = "Friend_Update_Image_Before_Button"
        Me.Friend_Update_Image_Before_Button.Size = New System.Drawing.Size(118, 32)
        Me.Friend_Update_Image_Before_Button.TabIndex = 8
        Me.Friend_Update_Image_Before_Button.Text = "アプリ設定カラー"
        Me.Friend_Update_Image_Before_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_GroupBox_Comment_Update
        '
        Me.Friend_Update_GroupBox_Comment_Update.Controls.Add(Me.Friend_Update_Form_Comm_Label)
        Me.Friend_Update_GroupBox_Comment_Update.Controls.Add(Me.Friend_Update_Image_Comment_Button)
        Me.Friend_Update_GroupBox_Comment_Update.Controls.Add(Me.Friend_Update_Image_Comment_CheckBox)
        Me.Friend_Update_GroupBox_Comment_Update.Controls.Add(Me.Friend_Update_Image_Comment_TextBox)
        Me.Friend_Update_GroupBox_Comment_Update.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_GroupBox_Comment_Update.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_GroupBox_Comment_Update.Location = New System.Drawing.Point(5, 282)
        Me.Friend_Update_GroupBox_Comment_Update.Name = "Friend_Update_GroupBox_Comment_Update"
        Me.Friend_Update_GroupBox_Comment_Update.Size = New System.Drawing.Size(744, 69)
        Me.Friend_Update_GroupBox_Comment_Update.TabIndex = 17
        Me.Friend_Update_GroupBox_Comment_Update.TabStop = False
        Me.Friend_Update_GroupBox_Comment_Update.Text = "＜コメント編集＞"
        '
        'Friend_Update_Form_Comm_Label
        '
        Me.Friend_Update_Form_Comm_Label.AutoSize = True
        Me.Friend_Update_Form_Comm_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_Comm_Label.Location = New System.Drawing.Point(301, 20)
        Me.Friend_Update_Form_Comm_Label.Name = "Friend_Update_Form_Comm_Label"
        Me.Friend_Update_Form_Comm_Label.Size = New System.Drawing.Size(0, 12)
        Me.Friend_Update_Form_Comm_Label.TabIndex = 24
        '
        'Friend_Update_Image_Comment_Button
        '
        Me.Friend_Update_Image_Comment_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Update_Image_Comment_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Image_Comment_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Image_Comment_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_Image_Comment_Button.Location = New System.Drawing.Point(173, 14)
        Me.Friend_Update_Image_Comment_Button.Name = "Friend_Update_Image_Comment_Button"
        Me.Friend_Update_Image_Comment_Button.Size = New System.Drawing.Size(78, 22)
        Me.Friend_Update_Image_Comment_Button.TabIndex = 20
        Me.Friend_Update_Image_Comment_Button.Text = "反映"
        Me.Friend_Update_Image_Comment_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_Image_Comment_CheckBox
        '
        Me.Friend_Update_Image_Comment_CheckBox.AutoSize = True
        Me.Friend_Update_Image_Comment_CheckBox.Location = New System.Drawing.Point(15, 19)
        Me.Friend_Update_Image_Comment_CheckBox.Name = "Friend_Update_Image_Comment_CheckBox"
        Me.Friend_Update_Image_Comment_CheckBox.Size = New System.Drawing.Size(111, 16)
        Me.Friend_Update_Image_Comment_CheckBox.TabIndex = 8
        Me.Friend_Update_Image_Comment_CheckBox.Text = "「コメント」を編集"
        Me.Friend_Update_Image_Comment_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Update_Image_Comment_TextBox
        '
        Me.Friend_Update_Image_Comment_TextBox.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Image_Comment_TextBox.Location = New System.Drawing.Point(9, 41)
        Me.Friend_Update_Image_Comment_TextBox.MaxLength = 2000
        Me.Friend_Update_Image_Comment_TextBox.Name = "Friend_Update_Image_Comment_TextBox"
        Me.Friend_Update_Image_Comment_TextBox.Size = New System.Drawing.Size(728, 19)
        Me.Friend_Update_Image_Comment_TextBox.TabIndex = 7
        '
        'Friend_Update_Form_キャンセル_Button
        '
        Me.Friend_Update_Form_キャンセル_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Update_Form_キャンセル_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Update_Form_キャンセル_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Form_キャンセル_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_キャンセル_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_Form_キャンセル_Button.Location = New System.Drawing.Point(600, 0)
        Me.Friend_Update_Form_キャンセル_Button.Name = "Friend_Update_Form_キャンセル_Button"
        Me.Friend_Update_Form_キャンセル_Button.Size = New System.Drawing.Size(78, 26)
        Me.Friend_Update_Form_キャンセル_Button.TabIndex = 18
        Me.Friend_Update_Form_キャンセル_Button.Text = "Cancel"
        Me.Friend_Update_Form_キャンセル_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_Form_反映_Button
        '
        Me.Friend_Update_Form_反映_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Update_Form_反映_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Update_Form_反映_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Form_反映_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_反映_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_Form_反映_Button.Location = New System.Drawing.Point(678, 0)
        Me.Friend_Update_Form_反映_Button.Name = "Friend_Update_Form_反映_Button"
        Me.Friend_Update_Form_反映_Button.Size = New System.Drawing.Size(78, 26)
        Me.Friend_Update_Form_反映_Button.TabIndex = 19
        Me.Friend_Update_Form_反映_Button.Text = "反映"
        Me.Friend_Update_Form_反映_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_Form_リセット_Button
        '
        Me.Friend_Update_Form_リセット_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Update_Form_リセット_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Update_Form_リセット_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Form_リセット_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_リセット_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_Form_リセット_Button.Location = New System.Drawing.Point(522, 0)
        Me.Friend_Update_Form_リセット_Button.Name = "Friend_Update_Form_リセット_Button"
        Me.Friend_Update_Form_リセット_Button.Size = New System.Drawing.Size(78, 26)
        Me.Friend_Update_Form_リセット_Button.TabIndex = 20
        Me.Friend_Update_Form_リセット_Button.Text = "初期設定"
        Me.Friend_Update_Form_リセット_Button.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(98, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(169, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "＜インデックス編集メニュー＞"
        '
        'Friend_Update_Form_移動_Button
        '
        Me.Friend_Update_Form_移動_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Update_Form_移動_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Update_Form_移動_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Update_Form_移動_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_移動_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Update_Form_移動_Button.Location = New System.Drawing.Point(337, 0)
        Me.Friend_Update_Form_移動_Button.Name = "Friend_Update_Form_移動_Button"
        Me.Friend_Update_Form_移動_Button.Size = New System.Drawing.Size(185, 26)
        Me.Friend_Update_Form_移動_Button.TabIndex = 22
        Me.Friend_Update_Form_移動_Button.Text = "メニュー移動"
        Me.Friend_Update_Form_移動_Button.UseVisualStyleBackColor = False
        '
        'Friend_Update_Form_Page_Label
        '
        Me.Friend_Update_Form_Page_Label.AutoSize = True
        Me.Friend_Update_Form_Page_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_Page_Label.Location = New System.Drawing.Point(207, 19)
        Me.Friend_Update_Form_Page_Label.Name = "Friend_Update_Form_Page_Label"
        Me.Friend_Update_Form_Page_Label.Size = New System.Drawing.Size(0, 12)
        Me.Friend_Update_Form_Page_Label.TabIndex = 23
        '
        'Friend_Update_Form_Msg_Label
        '
        Me.Friend_Update_Form_Msg_Label.AutoSize = True
        Me.Friend_Update_Form_Msg_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Update_Form_Msg_Label.Location = New System.Drawing.Point(20, 356)
        Me.Friend_Update_Form_Msg_Label.Name = "Friend_Update_Form_Msg_Label"
        Me.Friend_Update_Form_Msg_Label.Size = New System.Drawing.Size(652, 12)
        Me.Friend_Update_Form_Msg_Label.TabIndex = 24
        Me.Friend_Update_Form_Msg_Label.Text = "メッセージ　************************************************************************************"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Friend_Update_Form_移動_Button)
        Me.Panel1.Controls.Add(Me.Friend_Update_Form_リセット_Button)
        Me.Panel1.Controls.Add(Me.Friend_Update_Form_キャンセル_Button)
        Me.Panel1.Controls.Add(Me.Friend_Update_Form_反映_Button)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 26)
        Me.Panel1.TabIndex = 25
        '
        'Friend_Tool_Msg_Timer
        '
        '
        'Friend_Mente_Index_Update_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(756, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Friend_Update_Form_Msg_Label)
        Me.Controls.Add(Me.Friend_Update_Form_Page_Label)
        Me.Controls.Add(Me.Friend_Update_GroupBox_Comment_Update)
        Me.Controls.Add(Me.Friend_Update_GroupBox_Color)
        Me.Controls.Add(Me.Friend_Update_GroupBox_Data_Image)
        Me.Controls.Add(Me.Friend_Update_GroupBox_Index_Icon)
        Me.Controls.Add(Me.Friend_Updata_GroupBox_Image)
        Me.Controls.Add(Me.Friend_Update_GroupBox_Index_Size)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Friend_Mente_Index_Update_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Mente_Index_Update_Form"
        Me.Friend_Index_Panel.ResumeLayout(False)
        Me.Friend_Updata_GroupBox_Image.ResumeLayout(False)
        CType(Me.Friend_Index_Width_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Friend_Update_GroupBox_Index_Size.ResumeLayout(False)
        Me.Friend_Update_GroupBox_Index_Size.PerformLayout()
        Me.Friend_Update_GroupBox_Index_Icon.ResumeLayout(False)
        Me.Friend_Update_GroupBox_Index_Icon.PerformLayout()
        Me.Friend_Update_GroupBox_Data_Image.ResumeLayout(False)
        Me.Friend_Update_GroupBox_Data_Image.PerformLayout()
        Me.Friend_Update_GroupBox_Color.ResumeLayout(False)
        Me.Friend_Update_GroupBox_Comment_Update.ResumeLayout(False)
        Me.Friend_Update_GroupBox_Comment_Update.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Friend_Index_Button As Button
    Friend WithEvents Friend_Index_Image_Button As Button
    Friend WithEvents Friend_Index_Panel As Panel
    Friend WithEvents Friend_Updata_GroupBox_Image As GroupBox
    Friend WithEvents Friend_Index_Height_S_RadioButton As RadioButton
    Friend WithEvents Friend_Index_Height_M_RadioButton As RadioButton
    Friend WithEvents Friend_Index_Height_L_RadioButton As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents Friend_Index_Width_NumericUpDown As NumericUpDown
    Friend WithEvents Friend_Update_GroupBox_Index_Size As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Friend_Update_GroupBox_Index_Icon As GroupBox
    Friend WithEvents Friend_Index_Icon_Image_RadioButton As RadioButton
    Friend WithEvents Friend_Index_Icon_Folder_RadioButton As RadioButton
    Friend WithEvents Friend_Index_Icon_ABC_RadioButton As RadioButton
    Friend WithEvents Friend_Index_Icon_ListView As ListView
    Friend WithEvents Friend_Index_Icon_Button As Button
    Friend WithEvents Friend_Update_GroupBox_Data_Image As GroupBox
    Friend WithEvents Friend_Update_Lin_File_Dir_RadioButton As RadioButton
    Friend WithEvents Friend_Update_Lin_Path_RadioButton As RadioButton
    Friend WithEvents Friend_Update_GroupBox_Color As GroupBox
    Friend WithEvents Friend_Update_Image_After_Button As Button
    Friend WithEvents Friend_Update_Image_Before_Button As Button
    Friend WithEvents Friend_Update_GroupBox_Comment_Update As GroupBox
    Friend WithEvents Friend_Update_Image_Comment_TextBox As TextBox
    Friend WithEvents Friend_Update_Image_Comment_CheckBox As CheckBox
    Friend WithEvents Friend_Update_Form_キャンセル_Button As Button
    Friend WithEvents Friend_Update_Form_反映_Button As Button
    Friend WithEvents Friend_Update_Form_リセット_Button As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Friend_Update_Form_移動_Button As Button
    Friend WithEvents Friend_Update_Image_Comment_Button As Button
    Friend WithEvents Friend_Update_Form_Page_Label As Label
    Friend WithEvents Friend_Update_Form_Msg_Label As Label
    Friend WithEvents Friend_Update_Image_Select_Button As Button
    Friend WithEvents Friend_Index_Icon_Prog_RadioButton As RadioButton
    Friend WithEvents Friend_Update_Form_Comm_Label As Label
    Friend WithEvents Friend_Mente_Fuka_CheckBox As CheckBox
    Friend WithEvents Friend_Mente_Comment_CheckBox As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Friend_Update_Lin_Dir_File_RadioButton As RadioButton
    Friend WithEvents Friend_Index_Height_X_RadioButton As RadioButton
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
End Class
