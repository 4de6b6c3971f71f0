<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Short_Msg_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Short_Msg_Form))
        Me.Friend_Msg_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Msg_Button = New System.Windows.Forms.Button()
        Me.Friend_Msg_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Friend_Short_Msg_Close_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Short_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Msg_Panel.SuspendLayout()
        CType(Me.Friend_Msg_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Friend_Msg_Panel
        '
        Me.Friend_Msg_Panel.Controls.Add(Me.Friend_Msg_Button)
        Me.Friend_Msg_Panel.Controls.Add(Me.Friend_Msg_PictureBox)
        Me.Friend_Msg_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Msg_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Msg_Panel.Name = "Friend_Msg_Panel"
        Me.Friend_Msg_Panel.Size = New System.Drawing.Size(369, 42)
        Me.Friend_Msg_Panel.TabIndex = 0
        '
        'Friend_Msg_Button
        '
        Me.Friend_Msg_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Msg_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Msg_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Msg_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Msg_Button.Location = New System.Drawing.Point(32, 0)
        Me.Friend_Msg_Button.Name = "Friend_Msg_Button"
        Me.Friend_Msg_Button.Size = New System.Drawing.Size(337, 42)
        Me.Friend_Msg_Button.TabIndex = 1
        Me.Friend_Msg_Button.Text = "Button1"
        Me.Friend_Msg_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Msg_Button.UseVisualStyleBackColor = True
        '
        'Friend_Msg_PictureBox
        '
        Me.Friend_Msg_PictureBox.BackgroundImage = My.Resources.Resources.Shortcut_Form_Folder_321
        Me.Friend_Msg_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Msg_PictureBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Msg_PictureBox.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Msg_PictureBox.Name = "Friend_Msg_PictureBox"
        Me.Friend_Msg_PictureBox.Size = New System.Drawing.Size(32, 42)
        Me.Friend_Msg_PictureBox.TabIndex = 0
        Me.Friend_Msg_PictureBox.TabStop = False
        '
        'Friend_Short_Msg_Close_Timer
        '
        '
        'Friend_Short_Msg_Timer
        '
        '
        'Friend_Short_Msg_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(369, 42)
        Me.Controls.Add(Me.Friend_Msg_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Short_Msg_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Filer_Msg_Form"
        Me.Friend_Msg_Panel.ResumeLayout(False)
        CType(Me.Friend_Msg_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Msg_Panel As Panel
    Friend WithEvents Friend_Msg_PictureBox As PictureBox
    Friend WithEvents Friend_Short_Msg_Close_Timer As Timer
    Friend WithEvents Friend_Msg_Button As Button
    Friend WithEvents Friend_Short_Msg_Timer As Timer
End Class
