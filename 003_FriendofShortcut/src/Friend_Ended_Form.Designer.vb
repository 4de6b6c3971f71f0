<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Ended_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Ended_Form))
        Me.Friend_Ended_Version_Label = New System.Windows.Forms.Label()
        Me.Friend_Ended_Msg_Title_Label = New System.Windows.Forms.Label()
        Me.Friend_Ended_Copyright_Label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Friend_Ended_Init_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Ended_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Ended_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Ended_Msg_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Friend_Ended_Version_Label
        '
        Me.Friend_Ended_Version_Label.AutoSize = True
        Me.Friend_Ended_Version_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Friend_Ended_Version_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Ended_Version_Label.Location = New System.Drawing.Point(9, 9)
        Me.Friend_Ended_Version_Label.Name = "Friend_Ended_Version_Label"
        Me.Friend_Ended_Version_Label.Size = New System.Drawing.Size(54, 17)
        Me.Friend_Ended_Version_Label.TabIndex = 0
        Me.Friend_Ended_Version_Label.Text = "Label1"
        '
        'Friend_Ended_Msg_Title_Label
        '
        Me.Friend_Ended_Msg_Title_Label.AutoSize = True
        Me.Friend_Ended_Msg_Title_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Friend_Ended_Msg_Title_Label.ForeColor = System.Drawing.Color.Snow
        Me.Friend_Ended_Msg_Title_Label.Location = New System.Drawing.Point(9, 42)
        Me.Friend_Ended_Msg_Title_Label.Name = "Friend_Ended_Msg_Title_Label"
        Me.Friend_Ended_Msg_Title_Label.Size = New System.Drawing.Size(54, 17)
        Me.Friend_Ended_Msg_Title_Label.TabIndex = 1
        Me.Friend_Ended_Msg_Title_Label.Text = "Label1"
        '
        'Friend_Ended_Copyright_Label
        '
        Me.Friend_Ended_Copyright_Label.AutoSize = True
        Me.Friend_Ended_Copyright_Label.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Ended_Copyright_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Ended_Copyright_Label.Location = New System.Drawing.Point(8, 240)
        Me.Friend_Ended_Copyright_Label.Name = "Friend_Ended_Copyright_Label"
        Me.Friend_Ended_Copyright_Label.Size = New System.Drawing.Size(49, 15)
        Me.Friend_Ended_Copyright_Label.TabIndex = 2
        Me.Friend_Ended_Copyright_Label.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(587, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "-------------------------------------------------------------------------------------------------"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 229)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(593, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "--------------------------------------------------------------------------------------------------"
        '
        'Friend_Ended_Init_Timer
        '
        '
        'Friend_Ended_Close_Timer
        '
        '
        'Friend_Ended_Msg_Timer
        '
        '
        'Friend_Ended_Msg_Label
        '
        Me.Friend_Ended_Msg_Label.AutoSize = True
        Me.Friend_Ended_Msg_Label.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Friend_Ended_Msg_Label.ForeColor = System.Drawing.Color.White
        Me.Friend_Ended_Msg_Label.Location = New System.Drawing.Point(20, 86)
        Me.Friend_Ended_Msg_Label.Name = "Friend_Ended_Msg_Label"
        Me.Friend_Ended_Msg_Label.Size = New System.Drawing.Size(54, 17)
        Me.Friend_Ended_Msg_Label.TabIndex = 5
        Me.Friend_Ended_Msg_Label.Text = "Label1"
        '
        'Friend_Ended_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(620, 262)
        Me.Controls.Add(Me.Friend_Ended_Copyright_Label)
        Me.Controls.Add(Me.Friend_Ended_Msg_Label)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Friend_Ended_Msg_Title_Label)
        Me.Controls.Add(Me.Friend_Ended_Version_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Ended_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend of Shortcut_Ended"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Friend_Ended_Version_Label As Label
    Friend WithEvents Friend_Ended_Msg_Title_Label As Label
    Friend WithEvents Friend_Ended_Copyright_Label As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Friend_Ended_Init_Timer As Timer
    Friend WithEvents Friend_Ended_Close_Timer As Timer
    Friend WithEvents Friend_Ended_Msg_Timer As Timer
    Friend WithEvents Friend_Ended_Msg_Label As Label
End Class
