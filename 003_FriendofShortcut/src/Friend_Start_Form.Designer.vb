<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Start_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Start_Form))
        Me.Start_Msg_Label = New System.Windows.Forms.Label()
        Me.Start_Msg_Label_002 = New System.Windows.Forms.Label()
        Me.Start_Msg_Label_001 = New System.Windows.Forms.Label()
        Me.Start_Copyright_Label = New System.Windows.Forms.Label()
        Me.Start_Msg_Label_006 = New System.Windows.Forms.Label()
        Me.Start_Version_Msg_Label = New System.Windows.Forms.Label()
        Me.Start_Init_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Start_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Start_Ended_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Start_Msg_Label_005 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Start_Msg_Label
        '
        Me.Start_Msg_Label.AutoSize = True
        Me.Start_Msg_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Start_Msg_Label.ForeColor = System.Drawing.Color.White
        Me.Start_Msg_Label.Location = New System.Drawing.Point(11, 10)
        Me.Start_Msg_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Msg_Label.Name = "Start_Msg_Label"
        Me.Start_Msg_Label.Size = New System.Drawing.Size(54, 17)
        Me.Start_Msg_Label.TabIndex = 15
        Me.Start_Msg_Label.Text = "Label3"
        '
        'Start_Msg_Label_002
        '
        Me.Start_Msg_Label_002.AutoSize = True
        Me.Start_Msg_Label_002.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Start_Msg_Label_002.ForeColor = System.Drawing.Color.LightYellow
        Me.Start_Msg_Label_002.Location = New System.Drawing.Point(22, 102)
        Me.Start_Msg_Label_002.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Msg_Label_002.Name = "Start_Msg_Label_002"
        Me.Start_Msg_Label_002.Size = New System.Drawing.Size(539, 17)
        Me.Start_Msg_Label_002.TabIndex = 17
        Me.Start_Msg_Label_002.Text = "・本ソフトは「ショートカット」や「フォルダ」、「ファイル」情報を登録する「インデックス」を保有し" &
    "ています。"
        '
        'Start_Msg_Label_001
        '
        Me.Start_Msg_Label_001.AutoSize = True
        Me.Start_Msg_Label_001.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Start_Msg_Label_001.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Start_Msg_Label_001.ForeColor = System.Drawing.Color.White
        Me.Start_Msg_Label_001.Location = New System.Drawing.Point(11, 46)
        Me.Start_Msg_Label_001.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Msg_Label_001.Name = "Start_Msg_Label_001"
        Me.Start_Msg_Label_001.Size = New System.Drawing.Size(432, 51)
        Me.Start_Msg_Label_001.TabIndex = 16
        Me.Start_Msg_Label_001.Text = "【ソフト名称】ショートカットの友     【Friend of Shortcut】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "【　用　途　】ショートカットの起動と登録されたフォルダやファイルへの即時アクセス" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "【 動作環境 】Windows_10が動作しているパソコン。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Start_Copyright_Label
        '
        Me.Start_Copyright_Label.AutoSize = True
        Me.Start_Copyright_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Start_Copyright_Label.ForeColor = System.Drawing.Color.White
        Me.Start_Copyright_Label.Location = New System.Drawing.Point(14, 263)
        Me.Start_Copyright_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Copyright_Label.Name = "Start_Copyright_Label"
        Me.Start_Copyright_Label.Size = New System.Drawing.Size(49, 15)
        Me.Start_Copyright_Label.TabIndex = 20
        Me.Start_Copyright_Label.Text = "Label2"
        '
        'Start_Msg_Label_006
        '
        Me.Start_Msg_Label_006.AutoSize = True
        Me.Start_Msg_Label_006.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Start_Msg_Label_006.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 11.25!)
        Me.Start_Msg_Label_006.ForeColor = System.Drawing.Color.White
        Me.Start_Msg_Label_006.Location = New System.Drawing.Point(8, 243)
        Me.Start_Msg_Label_006.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Msg_Label_006.Name = "Start_Msg_Label_006"
        Me.Start_Msg_Label_006.Size = New System.Drawing.Size(599, 15)
        Me.Start_Msg_Label_006.TabIndex = 21
        Me.Start_Msg_Label_006.Text = "--------------------------------------------------------------------------"
        '
        'Start_Version_Msg_Label
        '
        Me.Start_Version_Msg_Label.AutoSize = True
        Me.Start_Version_Msg_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Start_Version_Msg_Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Start_Version_Msg_Label.Location = New System.Drawing.Point(40, 223)
        Me.Start_Version_Msg_Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Version_Msg_Label.Name = "Start_Version_Msg_Label"
        Me.Start_Version_Msg_Label.Size = New System.Drawing.Size(54, 17)
        Me.Start_Version_Msg_Label.TabIndex = 22
        Me.Start_Version_Msg_Label.Text = "Label2"
        '
        'Start_Init_Timer
        '
        '
        'Start_Msg_Timer
        '
        '
        'Start_Ended_Timer
        '
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightYellow
        Me.Label2.Location = New System.Drawing.Point(23, 137)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(505, 34)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "・「フォルダ」情報が登録された「インデックス」をクリックしますと、同封のファイラーで「フォルダ」に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    " アクセスします。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightYellow
        Me.Label3.Location = New System.Drawing.Point(21, 171)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(561, 34)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "・「ファイル」情報が登録された「インデックス」をクリックしますと「ファイル」の拡張子を使用して起動し" &
    "ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　拡張子をサポートしたアプリでファイルが展開されます。"
        '
        'Start_Msg_Label_005
        '
        Me.Start_Msg_Label_005.AutoSize = True
        Me.Start_Msg_Label_005.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Start_Msg_Label_005.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 11.25!)
        Me.Start_Msg_Label_005.ForeColor = System.Drawing.Color.White
        Me.Start_Msg_Label_005.Location = New System.Drawing.Point(8, 29)
        Me.Start_Msg_Label_005.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Start_Msg_Label_005.Name = "Start_Msg_Label_005"
        Me.Start_Msg_Label_005.Size = New System.Drawing.Size(599, 15)
        Me.Start_Msg_Label_005.TabIndex = 25
        Me.Start_Msg_Label_005.Text = "--------------------------------------------------------------------------"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.LightYellow
        Me.Label5.Location = New System.Drawing.Point(23, 119)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(523, 17)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "・「ショートカット」情報が登録された「インデックス」クリックしますと「該当のアプリ」が起動されま" &
    "す。"
        '
        'Friend_Start_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(620, 288)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Start_Msg_Label_005)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Start_Version_Msg_Label)
        Me.Controls.Add(Me.Start_Msg_Label_006)
        Me.Controls.Add(Me.Start_Copyright_Label)
        Me.Controls.Add(Me.Start_Msg_Label_002)
        Me.Controls.Add(Me.Start_Msg_Label_001)
        Me.Controls.Add(Me.Start_Msg_Label)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Friend_Start_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend of Shortcut_Start"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Start_Msg_Label As Label
    Friend WithEvents Start_Msg_Label_002 As Label
    Friend WithEvents Start_Msg_Label_001 As Label
    Friend WithEvents Start_Copyright_Label As Label
    Friend WithEvents Start_Msg_Label_006 As Label
    Friend WithEvents Start_Version_Msg_Label As Label
    Friend WithEvents Start_Init_Timer As Timer
    Friend WithEvents Start_Msg_Timer As Timer
    Friend WithEvents Start_Ended_Timer As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Start_Msg_Label_005 As Label
    Friend WithEvents Label5 As Label
End Class
