<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Tool_Message_Form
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Tool_Message_Form))
        Me.Friend_Tool_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Tool_Msg_Button = New System.Windows.Forms.Button()
        Me.Friend_Tool_PictureBox = New System.Windows.Forms.PictureBox()
        Me.Friend_Tool_Msg_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Tool_Panel.SuspendLayout()
        CType(Me.Friend_Tool_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Friend_Tool_Panel
        '
        Me.Friend_Tool_Panel.Controls.Add(Me.Friend_Tool_Msg_Button)
        Me.Friend_Tool_Panel.Controls.Add(Me.Friend_Tool_PictureBox)
        Me.Friend_Tool_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Tool_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Tool_Panel.Name = "Friend_Tool_Panel"
        Me.Friend_Tool_Panel.Size = New System.Drawing.Size(460, 38)
        Me.Friend_Tool_Panel.TabIndex = 0
        '
        'Friend_Tool_Msg_Button
        '
        Me.Friend_Tool_Msg_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Tool_Msg_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Tool_Msg_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Tool_Msg_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Tool_Msg_Button.Location = New System.Drawing.Point(20, 0)
        Me.Friend_Tool_Msg_Button.Name = "Friend_Tool_Msg_Button"
        Me.Friend_Tool_Msg_Button.Size = New System.Drawing.Size(440, 38)
        Me.Friend_Tool_Msg_Button.TabIndex = 1
        Me.Friend_Tool_Msg_Button.Text = "Button2"
        Me.Friend_Tool_Msg_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Tool_Msg_Button.UseVisualStyleBackColor = False
        '
        'Friend_Tool_PictureBox
        '
        Me.Friend_Tool_PictureBox.BackgroundImage = My.Resources.Resources.Shortcut_Form_Folder_321
        Me.Friend_Tool_PictureBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Tool_PictureBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Tool_PictureBox.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Tool_PictureBox.Name = "Friend_Tool_PictureBox"
        Me.Friend_Tool_PictureBox.Size = New System.Drawing.Size(20, 38)
        Me.Friend_Tool_PictureBox.TabIndex = 2
        Me.Friend_Tool_PictureBox.TabStop = False
        '
        'Friend_Tool_Msg_Timer
        '
        '
        'Friend_Tool_Message_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(460, 38)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Tool_Panel)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Tool_Message_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Tool_Message_Form"
        Me.Friend_Tool_Panel.ResumeLayout(False)
        CType(Me.Friend_Tool_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Tool_Panel As Panel
    Friend WithEvents Friend_Tool_Msg_Button As Button
    Friend WithEvents Friend_Tool_PictureBox As PictureBox
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
End Class
