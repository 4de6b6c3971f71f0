<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Filer_Key_Help_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Filer_Key_Help_Form))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Friend_Help_Close_Button = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Friend_Help_Activ_Button = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Friend_Help_Close_Button)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(258, 24)
        Me.Panel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(198, 24)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "ショーカットキーのヘルプ"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Friend_Help_Close_Button
        '
        Me.Friend_Help_Close_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Close_Button.Dock = System.Windows.Forms.DockStyle.Right
        Me.Friend_Help_Close_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Close_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Help_Close_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Help_Close_Button.Location = New System.Drawing.Point(198, 0)
        Me.Friend_Help_Close_Button.Name = "Friend_Help_Close_Button"
        Me.Friend_Help_Close_Button.Size = New System.Drawing.Size(60, 24)
        Me.Friend_Help_Close_Button.TabIndex = 1
        Me.Friend_Help_Close_Button.Text = "閉じる"
        Me.Friend_Help_Close_Button.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Black
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(0, 24)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(258, 266)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Friend_Help_Activ_Button
        '
        Me.Friend_Help_Activ_Button.BackColor = System.Drawing.Color.Gray
        Me.Friend_Help_Activ_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Help_Activ_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Help_Activ_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Help_Activ_Button.Location = New System.Drawing.Point(13, 259)
        Me.Friend_Help_Activ_Button.Name = "Friend_Help_Activ_Button"
        Me.Friend_Help_Activ_Button.Size = New System.Drawing.Size(217, 24)
        Me.Friend_Help_Activ_Button.TabIndex = 2
        Me.Friend_Help_Activ_Button.Text = "[Friend_of_Filer]のヘルプ"
        Me.Friend_Help_Activ_Button.UseVisualStyleBackColor = False
        '
        'Friend_Filer_Key_Help_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(258, 290)
        Me.Controls.Add(Me.Friend_Help_Activ_Button)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Filer_Key_Help_Form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Friend_of_Filer_Key_Help"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents Friend_Help_Close_Button As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Friend_Help_Activ_Button As Button
End Class
