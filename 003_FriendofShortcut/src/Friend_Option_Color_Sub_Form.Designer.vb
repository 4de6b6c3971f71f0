<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Option_Color_Sub_Form
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Option_Color_Sub_Form))
        Me.Friend_Color_GroupBox = New System.Windows.Forms.GroupBox()
        Me.Friend_Color_A_TrackBar = New System.Windows.Forms.TrackBar()
        Me.Friend_Color_B_TrackBar = New System.Windows.Forms.TrackBar()
        Me.Friend_Color_G_TrackBar = New System.Windows.Forms.TrackBar()
        Me.Friend_Color_Font_Color_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_Back_Color_Label = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Friend_Color_R_TrackBar = New System.Windows.Forms.TrackBar()
        Me.Friend_Color_Down_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Up_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_A_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_B_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_G_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_R_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_リセット_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Control_Label = New System.Windows.Forms.Label()
        Me.Friend_Color_Alfor_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Color_Blue_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Color_Green_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Color_Red_TextBox = New System.Windows.Forms.TextBox()
        Me.Friend_Color_Control_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Control_Color_ComboBox = New System.Windows.Forms.ComboBox()
        Me.Friend_Color_Control_Select_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Friend_Color_Control_Font_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Color_Control_Back_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Friend_Menu_閉じる_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_確定_Button = New System.Windows.Forms.Button()
        Me.Friend_Color_Title_Label = New System.Windows.Forms.Label()
        Me.Friend_Mente_Color_Sub_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Friend_Color_GroupBox.SuspendLayout()
        CType(Me.Friend_Color_A_TrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Color_B_TrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Color_G_TrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Friend_Color_R_TrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Friend_Color_GroupBox
        '
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_A_TrackBar)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_B_TrackBar)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_G_TrackBar)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Font_Color_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Back_Color_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Label3)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Label2)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_R_TrackBar)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Down_Button)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Up_Button)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_A_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_B_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_G_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_R_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_リセット_Button)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Control_Label)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Alfor_TextBox)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Blue_TextBox)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Green_TextBox)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Red_TextBox)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Control_Button)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Control_Color_ComboBox)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Control_Select_CheckBox)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Control_Font_RadioButton)
        Me.Friend_Color_GroupBox.Controls.Add(Me.Friend_Color_Control_Back_RadioButton)
        Me.Friend_Color_GroupBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_GroupBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_GroupBox.Location = New System.Drawing.Point(5, 31)
        Me.Friend_Color_GroupBox.Name = "Friend_Color_GroupBox"
        Me.Friend_Color_GroupBox.Size = New System.Drawing.Size(300, 295)
        Me.Friend_Color_GroupBox.TabIndex = 6
        Me.Friend_Color_GroupBox.TabStop = False
        Me.Friend_Color_GroupBox.Text = "カラーセレクト"
        '
        'Friend_Color_A_TrackBar
        '
        Me.Friend_Color_A_TrackBar.Location = New System.Drawing.Point(36, 248)
        Me.Friend_Color_A_TrackBar.Maximum = 255
        Me.Friend_Color_A_TrackBar.Name = "Friend_Color_A_TrackBar"
        Me.Friend_Color_A_TrackBar.Size = New System.Drawing.Size(256, 45)
        Me.Friend_Color_A_TrackBar.TabIndex = 9
        Me.Friend_Color_A_TrackBar.TickFrequency = 10
        Me.Friend_Color_A_TrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Friend_Color_B_TrackBar
        '
        Me.Friend_Color_B_TrackBar.Location = New System.Drawing.Point(37, 217)
        Me.Friend_Color_B_TrackBar.Maximum = 255
        Me.Friend_Color_B_TrackBar.Name = "Friend_Color_B_TrackBar"
        Me.Friend_Color_B_TrackBar.Size = New System.Drawing.Size(256, 45)
        Me.Friend_Color_B_TrackBar.TabIndex = 8
        Me.Friend_Color_B_TrackBar.TickFrequency = 10
        Me.Friend_Color_B_TrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_B_TrackBar, "カラー(青)の微調整を実施します。")
        '
        'Friend_Color_G_TrackBar
        '
        Me.Friend_Color_G_TrackBar.Location = New System.Drawing.Point(36, 185)
        Me.Friend_Color_G_TrackBar.Maximum = 255
        Me.Friend_Color_G_TrackBar.Name = "Friend_Color_G_TrackBar"
        Me.Friend_Color_G_TrackBar.Size = New System.Drawing.Size(256, 45)
        Me.Friend_Color_G_TrackBar.TabIndex = 7
        Me.Friend_Color_G_TrackBar.TickFrequency = 10
        Me.Friend_Color_G_TrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_G_TrackBar, "カラー(緑)の微調整を実施します。")
        '
        'Friend_Color_Font_Color_Label
        '
        Me.Friend_Color_Font_Color_Label.AutoSize = True
        Me.Friend_Color_Font_Color_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Font_Color_Label.Location = New System.Drawing.Point(122, 141)
        Me.Friend_Color_Font_Color_Label.Name = "Friend_Color_Font_Color_Label"
        Me.Friend_Color_Font_Color_Label.Size = New System.Drawing.Size(44, 12)
        Me.Friend_Color_Font_Color_Label.TabIndex = 70
        Me.Friend_Color_Font_Color_Label.Text = "タイトル"
        '
        'Friend_Color_Back_Color_Label
        '
        Me.Friend_Color_Back_Color_Label.AutoSize = True
        Me.Friend_Color_Back_Color_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Back_Color_Label.Location = New System.Drawing.Point(122, 126)
        Me.Friend_Color_Back_Color_Label.Name = "Friend_Color_Back_Color_Label"
        Me.Friend_Color_Back_Color_Label.Size = New System.Drawing.Size(44, 12)
        Me.Friend_Color_Back_Color_Label.TabIndex = 69
        Me.Friend_Color_Back_Color_Label.Text = "タイトル"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 141)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 12)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "フォント色 ："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 12)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "背景色 ："
        '
        'Friend_Color_R_TrackBar
        '
        Me.Friend_Color_R_TrackBar.Location = New System.Drawing.Point(36, 153)
        Me.Friend_Color_R_TrackBar.Maximum = 255
        Me.Friend_Color_R_TrackBar.Name = "Friend_Color_R_TrackBar"
        Me.Friend_Color_R_TrackBar.Size = New System.Drawing.Size(256, 45)
        Me.Friend_Color_R_TrackBar.TabIndex = 6
        Me.Friend_Color_R_TrackBar.TickFrequency = 10
        Me.Friend_Color_R_TrackBar.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_R_TrackBar, "カラー(赤)の微調整を実施します。")
        '
        'Friend_Color_Down_Button
        '
        Me.Friend_Color_Down_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Down_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Friend_Color_Down_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Down_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Down_Button.Location = New System.Drawing.Point(218, 99)
        Me.Friend_Color_Down_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Down_Button.Name = "Friend_Color_Down_Button"
        Me.Friend_Color_Down_Button.Size = New System.Drawing.Size(34, 22)
        Me.Friend_Color_Down_Button.TabIndex = 4
        Me.Friend_Color_Down_Button.Text = "＜"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_Down_Button, "カラーリストのUpを実行します。")
        Me.Friend_Color_Down_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Up_Button
        '
        Me.Friend_Color_Up_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Up_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Friend_Color_Up_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Up_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Up_Button.Location = New System.Drawing.Point(253, 99)
        Me.Friend_Color_Up_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_Up_Button.Name = "Friend_Color_Up_Button"
        Me.Friend_Color_Up_Button.Size = New System.Drawing.Size(34, 22)
        Me.Friend_Color_Up_Button.TabIndex = 5
        Me.Friend_Color_Up_Button.Text = "＞"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_Up_Button, "カラーリストのDownを実行します。")
        Me.Friend_Color_Up_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_A_Label
        '
        Me.Friend_Color_A_Label.AutoSize = True
        Me.Friend_Color_A_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_A_Label.Location = New System.Drawing.Point(12, 270)
        Me.Friend_Color_A_Label.Name = "Friend_Color_A_Label"
        Me.Friend_Color_A_Label.Size = New System.Drawing.Size(12, 12)
        Me.Friend_Color_A_Label.TabIndex = 63
        Me.Friend_Color_A_Label.Text = "0"
        '
        'Friend_Color_B_Label
        '
        Me.Friend_Color_B_Label.AutoSize = True
        Me.Friend_Color_B_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_B_Label.Location = New System.Drawing.Point(12, 238)
        Me.Friend_Color_B_Label.Name = "Friend_Color_B_Label"
        Me.Friend_Color_B_Label.Size = New System.Drawing.Size(12, 12)
        Me.Friend_Color_B_Label.TabIndex = 62
        Me.Friend_Color_B_Label.Text = "0"
        '
        'Friend_Color_G_Label
        '
        Me.Friend_Color_G_Label.AutoSize = True
        Me.Friend_Color_G_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_G_Label.Location = New System.Drawing.Point(12, 208)
        Me.Friend_Color_G_Label.Name = "Friend_Color_G_Label"
        Me.Friend_Color_G_Label.Size = New System.Drawing.Size(12, 12)
        Me.Friend_Color_G_Label.TabIndex = 61
        Me.Friend_Color_G_Label.Text = "0"
        '
        'Friend_Color_R_Label
        '
        Me.Friend_Color_R_Label.AutoSize = True
        Me.Friend_Color_R_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_R_Label.Location = New System.Drawing.Point(13, 176)
        Me.Friend_Color_R_Label.Name = "Friend_Color_R_Label"
        Me.Friend_Color_R_Label.Size = New System.Drawing.Size(12, 12)
        Me.Friend_Color_R_Label.TabIndex = 60
        Me.Friend_Color_R_Label.Text = "0"
        '
        'Friend_Color_リセット_Button
        '
        Me.Friend_Color_リセット_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_リセット_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Friend_Color_リセット_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_リセット_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_リセット_Button.Location = New System.Drawing.Point(218, 46)
        Me.Friend_Color_リセット_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_リセット_Button.Name = "Friend_Color_リセット_Button"
        Me.Friend_Color_リセット_Button.Size = New System.Drawing.Size(72, 22)
        Me.Friend_Color_リセット_Button.TabIndex = 10
        Me.Friend_Color_リセット_Button.Text = "リセット"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_リセット_Button, "カラー編集をリセットします。")
        Me.Friend_Color_リセット_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Control_Label
        '
        Me.Friend_Color_Control_Label.AutoSize = True
        Me.Friend_Color_Control_Label.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Control_Label.Location = New System.Drawing.Point(13, 19)
        Me.Friend_Color_Control_Label.Name = "Friend_Color_Control_Label"
        Me.Friend_Color_Control_Label.Size = New System.Drawing.Size(44, 12)
        Me.Friend_Color_Control_Label.TabIndex = 28
        Me.Friend_Color_Control_Label.Text = "タイトル"
        '
        'Friend_Color_Alfor_TextBox
        '
        Me.Friend_Color_Alfor_TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Color_Alfor_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Friend_Color_Alfor_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Alfor_TextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Alfor_TextBox.Location = New System.Drawing.Point(10, 258)
        Me.Friend_Color_Alfor_TextBox.Name = "Friend_Color_Alfor_TextBox"
        Me.Friend_Color_Alfor_TextBox.Size = New System.Drawing.Size(26, 12)
        Me.Friend_Color_Alfor_TextBox.TabIndex = 27
        Me.Friend_Color_Alfor_TextBox.TabStop = False
        Me.Friend_Color_Alfor_TextBox.Text = "（α）"
        Me.Friend_Color_Alfor_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Friend_Color_Blue_TextBox
        '
        Me.Friend_Color_Blue_TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Color_Blue_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Friend_Color_Blue_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Blue_TextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Blue_TextBox.Location = New System.Drawing.Point(11, 227)
        Me.Friend_Color_Blue_TextBox.Name = "Friend_Color_Blue_TextBox"
        Me.Friend_Color_Blue_TextBox.Size = New System.Drawing.Size(26, 12)
        Me.Friend_Color_Blue_TextBox.TabIndex = 25
        Me.Friend_Color_Blue_TextBox.TabStop = False
        Me.Friend_Color_Blue_TextBox.Text = "（青）"
        Me.Friend_Color_Blue_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Friend_Color_Green_TextBox
        '
        Me.Friend_Color_Green_TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Color_Green_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Friend_Color_Green_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Green_TextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Green_TextBox.Location = New System.Drawing.Point(10, 195)
        Me.Friend_Color_Green_TextBox.Name = "Friend_Color_Green_TextBox"
        Me.Friend_Color_Green_TextBox.Size = New System.Drawing.Size(26, 12)
        Me.Friend_Color_Green_TextBox.TabIndex = 23
        Me.Friend_Color_Green_TextBox.TabStop = False
        Me.Friend_Color_Green_TextBox.Text = "（緑）"
        Me.Friend_Color_Green_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Friend_Color_Red_TextBox
        '
        Me.Friend_Color_Red_TextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Color_Red_TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Friend_Color_Red_TextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Red_TextBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Red_TextBox.Location = New System.Drawing.Point(10, 164)
        Me.Friend_Color_Red_TextBox.Name = "Friend_Color_Red_TextBox"
        Me.Friend_Color_Red_TextBox.Size = New System.Drawing.Size(26, 12)
        Me.Friend_Color_Red_TextBox.TabIndex = 21
        Me.Friend_Color_Red_TextBox.TabStop = False
        Me.Friend_Color_Red_TextBox.Text = "（赤）"
        Me.Friend_Color_Red_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Friend_Color_Control_Button
        '
        Me.Friend_Color_Control_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Friend_Color_Control_Button.Location = New System.Drawing.Point(91, 35)
        Me.Friend_Color_Control_Button.Name = "Friend_Color_Control_Button"
        Me.Friend_Color_Control_Button.Size = New System.Drawing.Size(120, 44)
        Me.Friend_Color_Control_Button.TabIndex = 19
        Me.Friend_Color_Control_Button.Text = "<カラーイメージ＞"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_Control_Button, "編集カラーを表示します。")
        Me.Friend_Color_Control_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Control_Color_ComboBox
        '
        Me.Friend_Color_Control_Color_ComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Control_Color_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Friend_Color_Control_Color_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Friend_Color_Control_Color_ComboBox.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_Control_Color_ComboBox.FormattingEnabled = True
        Me.Friend_Color_Control_Color_ComboBox.Location = New System.Drawing.Point(36, 100)
        Me.Friend_Color_Control_Color_ComboBox.Name = "Friend_Color_Control_Color_ComboBox"
        Me.Friend_Color_Control_Color_ComboBox.Size = New System.Drawing.Size(170, 20)
        Me.Friend_Color_Control_Color_ComboBox.TabIndex = 3
        '
        'Friend_Color_Control_Select_CheckBox
        '
        Me.Friend_Color_Control_Select_CheckBox.AutoSize = True
        Me.Friend_Color_Control_Select_CheckBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Control_Select_CheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Control_Select_CheckBox.Location = New System.Drawing.Point(28, 82)
        Me.Friend_Color_Control_Select_CheckBox.Name = "Friend_Color_Control_Select_CheckBox"
        Me.Friend_Color_Control_Select_CheckBox.Size = New System.Drawing.Size(127, 16)
        Me.Friend_Color_Control_Select_CheckBox.TabIndex = 2
        Me.Friend_Color_Control_Select_CheckBox.Text = "カラーリストから選択"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_Control_Select_CheckBox, "カラーリストからのカラー選択できるようになります。")
        Me.Friend_Color_Control_Select_CheckBox.UseVisualStyleBackColor = True
        '
        'Friend_Color_Control_Font_RadioButton
        '
        Me.Friend_Color_Control_Font_RadioButton.AutoSize = True
        Me.Friend_Color_Control_Font_RadioButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Control_Font_RadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Control_Font_RadioButton.Location = New System.Drawing.Point(15, 57)
        Me.Friend_Color_Control_Font_RadioButton.Name = "Friend_Color_Control_Font_RadioButton"
        Me.Friend_Color_Control_Font_RadioButton.Size = New System.Drawing.Size(73, 16)
        Me.Friend_Color_Control_Font_RadioButton.TabIndex = 1
        Me.Friend_Color_Control_Font_RadioButton.TabStop = True
        Me.Friend_Color_Control_Font_RadioButton.Text = "フォント色"
        Me.Friend_Color_Control_Font_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Color_Control_Back_RadioButton
        '
        Me.Friend_Color_Control_Back_RadioButton.AutoSize = True
        Me.Friend_Color_Control_Back_RadioButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Control_Back_RadioButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Control_Back_RadioButton.Location = New System.Drawing.Point(15, 41)
        Me.Friend_Color_Control_Back_RadioButton.Name = "Friend_Color_Control_Back_RadioButton"
        Me.Friend_Color_Control_Back_RadioButton.Size = New System.Drawing.Size(62, 16)
        Me.Friend_Color_Control_Back_RadioButton.TabIndex = 0
        Me.Friend_Color_Control_Back_RadioButton.TabStop = True
        Me.Friend_Color_Control_Back_RadioButton.Text = "背景色"
        Me.Friend_Color_Control_Back_RadioButton.UseVisualStyleBackColor = True
        '
        'Friend_Menu_閉じる_Button
        '
        Me.Friend_Menu_閉じる_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Menu_閉じる_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Friend_Menu_閉じる_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_閉じる_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Menu_閉じる_Button.Location = New System.Drawing.Point(240, 7)
        Me.Friend_Menu_閉じる_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Menu_閉じる_Button.Name = "Friend_Menu_閉じる_Button"
        Me.Friend_Menu_閉じる_Button.Size = New System.Drawing.Size(65, 22)
        Me.Friend_Menu_閉じる_Button.TabIndex = 5
        Me.Friend_Menu_閉じる_Button.Text = "Cancel"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Menu_閉じる_Button, "編集したカラーを破棄して終了します。")
        Me.Friend_Menu_閉じる_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_確定_Button
        '
        Me.Friend_Color_確定_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_確定_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Friend_Color_確定_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_確定_Button.ForeColor = System.Drawing.Color.Blue
        Me.Friend_Color_確定_Button.Location = New System.Drawing.Point(172, 7)
        Me.Friend_Color_確定_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Friend_Color_確定_Button.Name = "Friend_Color_確定_Button"
        Me.Friend_Color_確定_Button.Size = New System.Drawing.Size(65, 22)
        Me.Friend_Color_確定_Button.TabIndex = 4
        Me.Friend_Color_確定_Button.Text = "OK"
        Me.Friend_Mente_Color_Sub_ToolTip.SetToolTip(Me.Friend_Color_確定_Button, "編集したカラーの反映して終了します。")
        Me.Friend_Color_確定_Button.UseVisualStyleBackColor = False
        '
        'Friend_Color_Title_Label
        '
        Me.Friend_Color_Title_Label.AutoSize = True
        Me.Friend_Color_Title_Label.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Color_Title_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Friend_Color_Title_Label.Location = New System.Drawing.Point(4, 10)
        Me.Friend_Color_Title_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Friend_Color_Title_Label.Name = "Friend_Color_Title_Label"
        Me.Friend_Color_Title_Label.Size = New System.Drawing.Size(154, 15)
        Me.Friend_Color_Title_Label.TabIndex = 7
        Me.Friend_Color_Title_Label.Text = "＜カラー編集メニュー＞"
        '
        'Friend_Mente_Color_Sub_ToolTip
        '
        Me.Friend_Mente_Color_Sub_ToolTip.AutoPopDelay = 5000
        Me.Friend_Mente_Color_Sub_ToolTip.BackColor = System.Drawing.Color.Black
        Me.Friend_Mente_Color_Sub_ToolTip.ForeColor = System.Drawing.Color.White
        Me.Friend_Mente_Color_Sub_ToolTip.InitialDelay = 300
        Me.Friend_Mente_Color_Sub_ToolTip.ReshowDelay = 100
        Me.Friend_Mente_Color_Sub_ToolTip.ToolTipTitle = "[Friend_of_Shortcut]"
        '
        'Friend_Option_Color_Sub_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(310, 334)
        Me.Controls.Add(Me.Friend_Color_Title_Label)
        Me.Controls.Add(Me.Friend_Color_GroupBox)
        Me.Controls.Add(Me.Friend_Menu_閉じる_Button)
        Me.Controls.Add(Me.Friend_Color_確定_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Option_Color_Sub_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Option_Color_Sub_Form"
        Me.Friend_Color_GroupBox.ResumeLayout(False)
        Me.Friend_Color_GroupBox.PerformLayout()
        CType(Me.Friend_Color_A_TrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Color_B_TrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Color_G_TrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Friend_Color_R_TrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Friend_Color_GroupBox As GroupBox
    Friend WithEvents Friend_Color_A_TrackBar As TrackBar
    Friend WithEvents Friend_Color_B_TrackBar As TrackBar
    Friend WithEvents Friend_Color_G_TrackBar As TrackBar
    Friend WithEvents Friend_Color_Font_Color_Label As Label
    Friend WithEvents Friend_Color_Back_Color_Label As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Friend_Color_R_TrackBar As TrackBar
    Friend WithEvents Friend_Color_Down_Button As Button
    Friend WithEvents Friend_Color_Up_Button As Button
    Friend WithEvents Friend_Color_A_Label As Label
    Friend WithEvents Friend_Color_B_Label As Label
    Friend WithEvents Friend_Color_G_Label As Label
    Friend WithEvents Friend_Color_R_Label As Label
    Friend WithEvents Friend_Color_リセット_Button As Button
    Friend WithEvents Friend_Color_Control_Label As Label
    Friend WithEvents Friend_Color_Alfor_TextBox As TextBox
    Friend WithEvents Friend_Color_Blue_TextBox As TextBox
    Friend WithEvents Friend_Color_Green_TextBox As TextBox
    Friend WithEvents Friend_Color_Red_TextBox As TextBox
    Friend WithEvents Friend_Color_Control_Button As Button
    Friend WithEvents Friend_Color_Control_Color_ComboBox As ComboBox
    Friend WithEvents Friend_Color_Control_Select_CheckBox As CheckBox
    Friend WithEvents Friend_Color_Control_Font_RadioButton As RadioButton
    Friend WithEvents Friend_Color_Control_Back_RadioButton As RadioButton
    Friend WithEvents Friend_Menu_閉じる_Button As Button
    Friend WithEvents Friend_Color_確定_Button As Button
    Friend WithEvents Friend_Color_Title_Label As Label
    Friend WithEvents Friend_Mente_Color_Sub_ToolTip As ToolTip
End Class
