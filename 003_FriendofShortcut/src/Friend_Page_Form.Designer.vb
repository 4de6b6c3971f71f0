<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Page_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Page_Form))
        Me.Friend_Page_Panel_001 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_001 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_001 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_002 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_002 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_004 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_004 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_003 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_003 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_008 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_008 = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_007 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_007 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_006 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_006 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_005 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_005 = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_015 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_015 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_014 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_014 = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_013 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_013 = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_012 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_012 = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_011 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_011 = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_010 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_010 = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Friend_Page_Name_Button_009 = New System.Windows.Forms.Button()
        Me.Friend_Page_HDR_Button_009 = New System.Windows.Forms.Button()
        Me.Friend_Page_Hdr_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Page_Msg_Button = New System.Windows.Forms.Button()
        Me.Friend_Menu_Page_Cancel_Button = New System.Windows.Forms.Button()
        Me.Friend_Page_UP_Plas_Button = New System.Windows.Forms.Button()
        Me.Friend_Page_DOUN_Plas_Button = New System.Windows.Forms.Button()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Page_Panel_001.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Friend_Page_Hdr_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Page_Panel_001
        '
        Me.Friend_Page_Panel_001.BackColor = System.Drawing.Color.Gray
        Me.Friend_Page_Panel_001.Controls.Add(Me.Friend_Page_Name_Button_001)
        Me.Friend_Page_Panel_001.Controls.Add(Me.Friend_Page_HDR_Button_001)
        Me.Friend_Page_Panel_001.Location = New System.Drawing.Point(2, 57)
        Me.Friend_Page_Panel_001.Name = "Friend_Page_Panel_001"
        Me.Friend_Page_Panel_001.Size = New System.Drawing.Size(270, 24)
        Me.Friend_Page_Panel_001.TabIndex = 0
        '
        'Friend_Page_Name_Button_001
        '
        Me.Friend_Page_Name_Button_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_001.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_001.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_001.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_001.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_001.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_001.Name = "Friend_Page_Name_Button_001"
        Me.Friend_Page_Name_Button_001.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_001.TabIndex = 4
        Me.Friend_Page_Name_Button_001.Text = "Button1"
        Me.Friend_Page_Name_Button_001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_001.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_001
        '
        Me.Friend_Page_HDR_Button_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_001.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_001.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_001.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_001.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_001.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_001.Name = "Friend_Page_HDR_Button_001"
        Me.Friend_Page_HDR_Button_001.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_001.TabIndex = 1
        Me.Friend_Page_HDR_Button_001.TabStop = False
        Me.Friend_Page_HDR_Button_001.Text = " 1  285-300"
        Me.Friend_Page_HDR_Button_001.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_001.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.Friend_Page_Name_Button_002)
        Me.Panel1.Controls.Add(Me.Friend_Page_HDR_Button_002)
        Me.Panel1.Location = New System.Drawing.Point(2, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(270, 24)
        Me.Panel1.TabIndex = 1
        '
        'Friend_Page_Name_Button_002
        '
        Me.Friend_Page_Name_Button_002.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_002.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_002.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_002.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_002.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_002.Name = "Friend_Page_Name_Button_002"
        Me.Friend_Page_Name_Button_002.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_002.TabIndex = 5
        Me.Friend_Page_Name_Button_002.Text = "Button1"
        Me.Friend_Page_Name_Button_002.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_002.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_002
        '
        Me.Friend_Page_HDR_Button_002.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_002.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_002.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_002.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_002.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_002.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_002.Name = "Friend_Page_HDR_Button_002"
        Me.Friend_Page_HDR_Button_002.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_002.TabIndex = 1
        Me.Friend_Page_HDR_Button_002.TabStop = False
        Me.Friend_Page_HDR_Button_002.Text = " 2  285-300"
        Me.Friend_Page_HDR_Button_002.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_002.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Controls.Add(Me.Friend_Page_Name_Button_004)
        Me.Panel2.Controls.Add(Me.Friend_Page_HDR_Button_004)
        Me.Panel2.Location = New System.Drawing.Point(2, 132)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(270, 24)
        Me.Panel2.TabIndex = 3
        '
        'Friend_Page_Name_Button_004
        '
        Me.Friend_Page_Name_Button_004.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_004.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_004.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_004.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_004.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_004.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_004.Name = "Friend_Page_Name_Button_004"
        Me.Friend_Page_Name_Button_004.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_004.TabIndex = 7
        Me.Friend_Page_Name_Button_004.Text = "Button3"
        Me.Friend_Page_Name_Button_004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_004.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_004
        '
        Me.Friend_Page_HDR_Button_004.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_004.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_004.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_004.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_004.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_004.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_004.Name = "Friend_Page_HDR_Button_004"
        Me.Friend_Page_HDR_Button_004.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_004.TabIndex = 1
        Me.Friend_Page_HDR_Button_004.TabStop = False
        Me.Friend_Page_HDR_Button_004.Text = " 4  285-300"
        Me.Friend_Page_HDR_Button_004.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_004.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.Friend_Page_Name_Button_003)
        Me.Panel3.Controls.Add(Me.Friend_Page_HDR_Button_003)
        Me.Panel3.Location = New System.Drawing.Point(2, 107)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(270, 24)
        Me.Panel3.TabIndex = 2
        '
        'Friend_Page_Name_Button_003
        '
        Me.Friend_Page_Name_Button_003.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_003.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_003.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_003.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_003.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_003.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_003.Name = "Friend_Page_Name_Button_003"
        Me.Friend_Page_Name_Button_003.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_003.TabIndex = 6
        Me.Friend_Page_Name_Button_003.Text = "Button1"
        Me.Friend_Page_Name_Button_003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_003.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_003
        '
        Me.Friend_Page_HDR_Button_003.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_003.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_003.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_003.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_003.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_003.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_003.Name = "Friend_Page_HDR_Button_003"
        Me.Friend_Page_HDR_Button_003.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_003.TabIndex = 1
        Me.Friend_Page_HDR_Button_003.TabStop = False
        Me.Friend_Page_HDR_Button_003.Text = " 3  285-300"
        Me.Friend_Page_HDR_Button_003.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_003.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.Friend_Page_Name_Button_008)
        Me.Panel4.Controls.Add(Me.Friend_Page_HDR_Button_008)
        Me.Panel4.Location = New System.Drawing.Point(2, 232)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(270, 24)
        Me.Panel4.TabIndex = 7
        '
        'Friend_Page_Name_Button_008
        '
        Me.Friend_Page_Name_Button_008.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_008.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_008.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_008.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_008.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_008.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_008.Name = "Friend_Page_Name_Button_008"
        Me.Friend_Page_Name_Button_008.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_008.TabIndex = 11
        Me.Friend_Page_Name_Button_008.Text = "Button7"
        Me.Friend_Page_Name_Button_008.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_008.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_008
        '
        Me.Friend_Page_HDR_Button_008.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_008.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_008.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_008.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_008.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_008.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_008.Name = "Friend_Page_HDR_Button_008"
        Me.Friend_Page_HDR_Button_008.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_008.TabIndex = 1
        Me.Friend_Page_HDR_Button_008.TabStop = False
        Me.Friend_Page_HDR_Button_008.Text = " 8  285-300"
        Me.Friend_Page_HDR_Button_008.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_008.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gray
        Me.Panel5.Controls.Add(Me.Friend_Page_Name_Button_007)
        Me.Panel5.Controls.Add(Me.Friend_Page_HDR_Button_007)
        Me.Panel5.Location = New System.Drawing.Point(2, 207)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(270, 24)
        Me.Panel5.TabIndex = 6
        '
        'Friend_Page_Name_Button_007
        '
        Me.Friend_Page_Name_Button_007.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_007.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_007.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_007.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_007.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_007.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_007.Name = "Friend_Page_Name_Button_007"
        Me.Friend_Page_Name_Button_007.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_007.TabIndex = 10
        Me.Friend_Page_Name_Button_007.Text = "Button1"
        Me.Friend_Page_Name_Button_007.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_007.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_007
        '
        Me.Friend_Page_HDR_Button_007.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_007.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_007.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_007.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_007.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_007.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_007.Name = "Friend_Page_HDR_Button_007"
        Me.Friend_Page_HDR_Button_007.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_007.TabIndex = 1
        Me.Friend_Page_HDR_Button_007.TabStop = False
        Me.Friend_Page_HDR_Button_007.Text = " 7  285-300"
        Me.Friend_Page_HDR_Button_007.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_007.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gray
        Me.Panel6.Controls.Add(Me.Friend_Page_Name_Button_006)
        Me.Panel6.Controls.Add(Me.Friend_Page_HDR_Button_006)
        Me.Panel6.Location = New System.Drawing.Point(2, 182)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(270, 24)
        Me.Panel6.TabIndex = 5
        '
        'Friend_Page_Name_Button_006
        '
        Me.Friend_Page_Name_Button_006.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_006.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_006.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_006.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_006.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_006.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_006.Name = "Friend_Page_Name_Button_006"
        Me.Friend_Page_Name_Button_006.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_006.TabIndex = 9
        Me.Friend_Page_Name_Button_006.Text = "Button11"
        Me.Friend_Page_Name_Button_006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_006.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_006
        '
        Me.Friend_Page_HDR_Button_006.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_006.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_006.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_006.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_006.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_006.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_006.Name = "Friend_Page_HDR_Button_006"
        Me.Friend_Page_HDR_Button_006.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_006.TabIndex = 1
        Me.Friend_Page_HDR_Button_006.TabStop = False
        Me.Friend_Page_HDR_Button_006.Text = " 6  285-300"
        Me.Friend_Page_HDR_Button_006.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_006.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Controls.Add(Me.Friend_Page_Name_Button_005)
        Me.Panel7.Controls.Add(Me.Friend_Page_HDR_Button_005)
        Me.Panel7.Location = New System.Drawing.Point(2, 157)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(270, 24)
        Me.Panel7.TabIndex = 4
        '
        'Friend_Page_Name_Button_005
        '
        Me.Friend_Page_Name_Button_005.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_005.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_005.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_005.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_005.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_005.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_005.Name = "Friend_Page_Name_Button_005"
        Me.Friend_Page_Name_Button_005.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_005.TabIndex = 8
        Me.Friend_Page_Name_Button_005.Text = "Button1"
        Me.Friend_Page_Name_Button_005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_005.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_005
        '
        Me.Friend_Page_HDR_Button_005.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_005.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_005.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_005.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_005.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_005.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_005.Name = "Friend_Page_HDR_Button_005"
        Me.Friend_Page_HDR_Button_005.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_005.TabIndex = 1
        Me.Friend_Page_HDR_Button_005.TabStop = False
        Me.Friend_Page_HDR_Button_005.Text = " 5  285-300"
        Me.Friend_Page_HDR_Button_005.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_005.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Gray
        Me.Panel9.Controls.Add(Me.Friend_Page_Name_Button_015)
        Me.Panel9.Controls.Add(Me.Friend_Page_HDR_Button_015)
        Me.Panel9.Location = New System.Drawing.Point(2, 407)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(270, 24)
        Me.Panel9.TabIndex = 14
        '
        'Friend_Page_Name_Button_015
        '
        Me.Friend_Page_Name_Button_015.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_015.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_015.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_015.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_015.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_015.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_015.Name = "Friend_Page_Name_Button_015"
        Me.Friend_Page_Name_Button_015.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_015.TabIndex = 18
        Me.Friend_Page_Name_Button_015.Text = "Button1"
        Me.Friend_Page_Name_Button_015.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_015.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_015
        '
        Me.Friend_Page_HDR_Button_015.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_015.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_015.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_015.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_015.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_015.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_015.Name = "Friend_Page_HDR_Button_015"
        Me.Friend_Page_HDR_Button_015.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_015.TabIndex = 1
        Me.Friend_Page_HDR_Button_015.TabStop = False
        Me.Friend_Page_HDR_Button_015.Text = "115  285-300"
        Me.Friend_Page_HDR_Button_015.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_015.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Gray
        Me.Panel10.Controls.Add(Me.Friend_Page_Name_Button_014)
        Me.Panel10.Controls.Add(Me.Friend_Page_HDR_Button_014)
        Me.Panel10.Location = New System.Drawing.Point(2, 382)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(270, 24)
        Me.Panel10.TabIndex = 13
        '
        'Friend_Page_Name_Button_014
        '
        Me.Friend_Page_Name_Button_014.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_014.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_014.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_014.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_014.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_014.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_014.Name = "Friend_Page_Name_Button_014"
        Me.Friend_Page_Name_Button_014.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_014.TabIndex = 17
        Me.Friend_Page_Name_Button_014.Text = "Button19"
        Me.Friend_Page_Name_Button_014.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_014.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_014
        '
        Me.Friend_Page_HDR_Button_014.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_014.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_014.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_014.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_014.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_014.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_014.Name = "Friend_Page_HDR_Button_014"
        Me.Friend_Page_HDR_Button_014.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_014.TabIndex = 1
        Me.Friend_Page_HDR_Button_014.TabStop = False
        Me.Friend_Page_HDR_Button_014.Text = "14  285-300"
        Me.Friend_Page_HDR_Button_014.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_014.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Gray
        Me.Panel11.Controls.Add(Me.Friend_Page_Name_Button_013)
        Me.Panel11.Controls.Add(Me.Friend_Page_HDR_Button_013)
        Me.Panel11.Location = New System.Drawing.Point(2, 357)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(270, 24)
        Me.Panel11.TabIndex = 12
        '
        'Friend_Page_Name_Button_013
        '
        Me.Friend_Page_Name_Button_013.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_013.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_013.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_013.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_013.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_013.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_013.Name = "Friend_Page_Name_Button_013"
        Me.Friend_Page_Name_Button_013.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_013.TabIndex = 16
        Me.Friend_Page_Name_Button_013.Text = "Button1"
        Me.Friend_Page_Name_Button_013.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_013.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_013
        '
        Me.Friend_Page_HDR_Button_013.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_013.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_013.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_013.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_013.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_013.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_013.Name = "Friend_Page_HDR_Button_013"
        Me.Friend_Page_HDR_Button_013.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_013.TabIndex = 1
        Me.Friend_Page_HDR_Button_013.TabStop = False
        Me.Friend_Page_HDR_Button_013.Text = "13  285-300"
        Me.Friend_Page_HDR_Button_013.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_013.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Gray
        Me.Panel12.Controls.Add(Me.Friend_Page_Name_Button_012)
        Me.Panel12.Controls.Add(Me.Friend_Page_HDR_Button_012)
        Me.Panel12.Location = New System.Drawing.Point(2, 332)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(270, 24)
        Me.Panel12.TabIndex = 11
        '
        'Friend_Page_Name_Button_012
        '
        Me.Friend_Page_Name_Button_012.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_012.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_012.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_012.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_012.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_012.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_012.Name = "Friend_Page_Name_Button_012"
        Me.Friend_Page_Name_Button_012.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_012.TabIndex = 15
        Me.Friend_Page_Name_Button_012.Text = "Button23"
        Me.Friend_Page_Name_Button_012.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_012.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_012
        '
        Me.Friend_Page_HDR_Button_012.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_012.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_012.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_012.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_012.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_012.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_012.Name = "Friend_Page_HDR_Button_012"
        Me.Friend_Page_HDR_Button_012.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_012.TabIndex = 1
        Me.Friend_Page_HDR_Button_012.TabStop = False
        Me.Friend_Page_HDR_Button_012.Text = "12  285-300"
        Me.Friend_Page_HDR_Button_012.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_012.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Gray
        Me.Panel13.Controls.Add(Me.Friend_Page_Name_Button_011)
        Me.Panel13.Controls.Add(Me.Friend_Page_HDR_Button_011)
        Me.Panel13.Location = New System.Drawing.Point(2, 307)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(270, 24)
        Me.Panel13.TabIndex = 10
        '
        'Friend_Page_Name_Button_011
        '
        Me.Friend_Page_Name_Button_011.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_011.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_011.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_011.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_011.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_011.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_011.Name = "Friend_Page_Name_Button_011"
        Me.Friend_Page_Name_Button_011.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_011.TabIndex = 14
        Me.Friend_Page_Name_Button_011.Text = "Button1"
        Me.Friend_Page_Name_Button_011.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_011.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_011
        '
        Me.Friend_Page_HDR_Button_011.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_011.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_011.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_011.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_011.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_011.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_011.Name = "Friend_Page_HDR_Button_011"
        Me.Friend_Page_HDR_Button_011.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_011.TabIndex = 1
        Me.Friend_Page_HDR_Button_011.TabStop = False
        Me.Friend_Page_HDR_Button_011.Text = "11  285-300"
        Me.Friend_Page_HDR_Button_011.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_011.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Gray
        Me.Panel14.Controls.Add(Me.Friend_Page_Name_Button_010)
        Me.Panel14.Controls.Add(Me.Friend_Page_HDR_Button_010)
        Me.Panel14.Location = New System.Drawing.Point(2, 282)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(270, 24)
        Me.Panel14.TabIndex = 9
        '
        'Friend_Page_Name_Button_010
        '
        Me.Friend_Page_Name_Button_010.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_010.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_010.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_010.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_010.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_010.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_010.Name = "Friend_Page_Name_Button_010"
        Me.Friend_Page_Name_Button_010.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_010.TabIndex = 13
        Me.Friend_Page_Name_Button_010.Text = "Button27"
        Me.Friend_Page_Name_Button_010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_010.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_010
        '
        Me.Friend_Page_HDR_Button_010.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_010.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_010.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_010.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_010.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_010.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_010.Name = "Friend_Page_HDR_Button_010"
        Me.Friend_Page_HDR_Button_010.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_010.TabIndex = 1
        Me.Friend_Page_HDR_Button_010.TabStop = False
        Me.Friend_Page_HDR_Button_010.Text = "10  285-300"
        Me.Friend_Page_HDR_Button_010.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_010.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Gray
        Me.Panel15.Controls.Add(Me.Friend_Page_Name_Button_009)
        Me.Panel15.Controls.Add(Me.Friend_Page_HDR_Button_009)
        Me.Panel15.Location = New System.Drawing.Point(2, 257)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(270, 24)
        Me.Panel15.TabIndex = 8
        '
        'Friend_Page_Name_Button_009
        '
        Me.Friend_Page_Name_Button_009.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_Name_Button_009.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Name_Button_009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Name_Button_009.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Name_Button_009.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Name_Button_009.Location = New System.Drawing.Point(96, 0)
        Me.Friend_Page_Name_Button_009.Name = "Friend_Page_Name_Button_009"
        Me.Friend_Page_Name_Button_009.Size = New System.Drawing.Size(174, 24)
        Me.Friend_Page_Name_Button_009.TabIndex = 12
        Me.Friend_Page_Name_Button_009.Text = "Button1"
        Me.Friend_Page_Name_Button_009.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_Name_Button_009.UseVisualStyleBackColor = False
        '
        'Friend_Page_HDR_Button_009
        '
        Me.Friend_Page_HDR_Button_009.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_HDR_Button_009.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Page_HDR_Button_009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_HDR_Button_009.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_HDR_Button_009.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_HDR_Button_009.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_HDR_Button_009.Name = "Friend_Page_HDR_Button_009"
        Me.Friend_Page_HDR_Button_009.Size = New System.Drawing.Size(96, 24)
        Me.Friend_Page_HDR_Button_009.TabIndex = 1
        Me.Friend_Page_HDR_Button_009.TabStop = False
        Me.Friend_Page_HDR_Button_009.Text = " 9  285-300"
        Me.Friend_Page_HDR_Button_009.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Page_HDR_Button_009.UseVisualStyleBackColor = False
        '
        'Friend_Page_Hdr_Panel
        '
        Me.Friend_Page_Hdr_Panel.Controls.Add(Me.Friend_Page_Msg_Button)
        Me.Friend_Page_Hdr_Panel.Controls.Add(Me.Friend_Menu_Page_Cancel_Button)
        Me.Friend_Page_Hdr_Panel.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Page_Hdr_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_Hdr_Panel.Name = "Friend_Page_Hdr_Panel"
        Me.Friend_Page_Hdr_Panel.Size = New System.Drawing.Size(275, 32)
        Me.Friend_Page_Hdr_Panel.TabIndex = 0
        '
        'Friend_Page_Msg_Button
        '
        Me.Friend_Page_Msg_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Page_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_Msg_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_Msg_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_Msg_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Page_Msg_Button.Name = "Friend_Page_Msg_Button"
        Me.Friend_Page_Msg_Button.Size = New System.Drawing.Size(200, 32)
        Me.Friend_Page_Msg_Button.TabIndex = 1
        Me.Friend_Page_Msg_Button.Text = "メッセージ"
        Me.Friend_Page_Msg_Button.UseVisualStyleBackColor = True
        '
        'Friend_Menu_Page_Cancel_Button
        '
        Me.Friend_Menu_Page_Cancel_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Menu_Page_Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Menu_Page_Cancel_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Menu_Page_Cancel_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Menu_Page_Cancel_Button.Location = New System.Drawing.Point(200, 0)
        Me.Friend_Menu_Page_Cancel_Button.Name = "Friend_Menu_Page_Cancel_Button"
        Me.Friend_Menu_Page_Cancel_Button.Size = New System.Drawing.Size(75, 32)
        Me.Friend_Menu_Page_Cancel_Button.TabIndex = 20
        Me.Friend_Menu_Page_Cancel_Button.Text = "Cancel"
        Me.Friend_Menu_Page_Cancel_Button.UseVisualStyleBackColor = True
        '
        'Friend_Page_UP_Plas_Button
        '
        Me.Friend_Page_UP_Plas_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_UP_Plas_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.Friend_Page_UP_Plas_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_UP_Plas_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_UP_Plas_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_UP_Plas_Button.Location = New System.Drawing.Point(0, 32)
        Me.Friend_Page_UP_Plas_Button.Name = "Friend_Page_UP_Plas_Button"
        Me.Friend_Page_UP_Plas_Button.Size = New System.Drawing.Size(275, 24)
        Me.Friend_Page_UP_Plas_Button.TabIndex = 3
        Me.Friend_Page_UP_Plas_Button.Text = "Λ"
        Me.Friend_Page_UP_Plas_Button.UseVisualStyleBackColor = False
        '
        'Friend_Page_DOUN_Plas_Button
        '
        Me.Friend_Page_DOUN_Plas_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Friend_Page_DOUN_Plas_Button.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Friend_Page_DOUN_Plas_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Page_DOUN_Plas_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Page_DOUN_Plas_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Page_DOUN_Plas_Button.Location = New System.Drawing.Point(0, 432)
        Me.Friend_Page_DOUN_Plas_Button.Name = "Friend_Page_DOUN_Plas_Button"
        Me.Friend_Page_DOUN_Plas_Button.Size = New System.Drawing.Size(275, 24)
        Me.Friend_Page_DOUN_Plas_Button.TabIndex = 19
        Me.Friend_Page_DOUN_Plas_Button.Text = "∨"
        Me.Friend_Page_DOUN_Plas_Button.UseVisualStyleBackColor = False
        '
        'Friend_Tool_Msg_Timer
        '
        '
        'Friend_Page_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(275, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Page_DOUN_Plas_Button)
        Me.Controls.Add(Me.Friend_Page_UP_Plas_Button)
        Me.Controls.Add(Me.Friend_Page_Hdr_Panel)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Friend_Page_Panel_001)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Friend_Page_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Menu_Page_Form"
        Me.Friend_Page_Panel_001.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Friend_Page_Hdr_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Friend_Page_Panel_001 As Panel
    Friend WithEvents Friend_Page_HDR_Button_001 As Button
    Friend WithEvents Friend_Page_Name_Button_001 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Friend_Page_Name_Button_002 As Button
    Friend WithEvents Friend_Page_HDR_Button_002 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Friend_Page_Name_Button_004 As Button
    Friend WithEvents Friend_Page_HDR_Button_004 As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Friend_Page_Name_Button_003 As Button
    Friend WithEvents Friend_Page_HDR_Button_003 As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Friend_Page_Name_Button_008 As Button
    Friend WithEvents Friend_Page_HDR_Button_008 As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Friend_Page_Name_Button_007 As Button
    Friend WithEvents Friend_Page_HDR_Button_007 As Button
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Friend_Page_Name_Button_006 As Button
    Friend WithEvents Friend_Page_HDR_Button_006 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Friend_Page_Name_Button_005 As Button
    Friend WithEvents Friend_Page_HDR_Button_005 As Button
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Friend_Page_Name_Button_015 As Button
    Friend WithEvents Friend_Page_HDR_Button_015 As Button
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Friend_Page_Name_Button_014 As Button
    Friend WithEvents Friend_Page_HDR_Button_014 As Button
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Friend_Page_Name_Button_013 As Button
    Friend WithEvents Friend_Page_HDR_Button_013 As Button
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Friend_Page_Name_Button_012 As Button
    Friend WithEvents Friend_Page_HDR_Button_012 As Button
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Friend_Page_Name_Button_011 As Button
    Friend WithEvents Friend_Page_HDR_Button_011 As Button
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Friend_Page_Name_Button_010 As Button
    Friend WithEvents Friend_Page_HDR_Button_010 As Button
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Friend_Page_Name_Button_009 As Button
    Friend WithEvents Friend_Page_HDR_Button_009 As Button
    Friend WithEvents Friend_Page_Hdr_Panel As Panel
    Friend WithEvents Friend_Menu_Page_Cancel_Button As Button
    Friend WithEvents Friend_Page_Msg_Button As Button
    Friend WithEvents Friend_Page_UP_Plas_Button As Button
    Friend WithEvents Friend_Page_DOUN_Plas_Button As Button
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
End Class
