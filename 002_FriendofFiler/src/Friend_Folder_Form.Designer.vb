<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Folder_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Folder_Form))
        Me.Friend_Folder_Button = New System.Windows.Forms.Button()
        Me.Friend_Folder_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Folder_Fome_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Folder_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Folder_Tool_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Folder_Fome_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Folder_Button
        '
        Me.Friend_Folder_Button.AllowDrop = True
        Me.Friend_Folder_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Folder_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Folder_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Folder_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Folder_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Folder_Button.Location = New System.Drawing.Point(36, 0)
        Me.Friend_Folder_Button.Name = "Friend_Folder_Button"
        Me.Friend_Folder_Button.Size = New System.Drawing.Size(504, 36)
        Me.Friend_Folder_Button.TabIndex = 6
        Me.Friend_Folder_Button.Text = "1111111111111111111111111111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222222222222222222222222222"
        Me.Friend_Folder_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Folder_Button.UseVisualStyleBackColor = False
        '
        'Friend_Folder_Image_Button
        '
        Me.Friend_Folder_Image_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Folder_Image_Button.BackgroundImage = My.Resources.Resources.Shortcut_Form_Folder_321
        Me.Friend_Folder_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Folder_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Folder_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Folder_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Folder_Image_Button.Name = "Friend_Folder_Image_Button"
        Me.Friend_Folder_Image_Button.Size = New System.Drawing.Size(36, 36)
        Me.Friend_Folder_Image_Button.TabIndex = 1
        Me.Friend_Folder_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Folder_Fome_Panel
        '
        Me.Friend_Folder_Fome_Panel.Controls.Add(Me.Friend_Folder_Button)
        Me.Friend_Folder_Fome_Panel.Controls.Add(Me.Friend_Folder_Image_Button)
        Me.Friend_Folder_Fome_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Folder_Fome_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Folder_Fome_Panel.Name = "Friend_Folder_Fome_Panel"
        Me.Friend_Folder_Fome_Panel.Size = New System.Drawing.Size(540, 36)
        Me.Friend_Folder_Fome_Panel.TabIndex = 2
        '
        'Friend_Folder_Timer
        '
        Me.Friend_Folder_Timer.Interval = 200
        '
        'Friend_Folder_Tool_Timer
        '
        Me.Friend_Folder_Tool_Timer.Interval = 200
        '
        'Friend_Folder_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(540, 36)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Folder_Fome_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Folder_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Filer_Folder_Form"
        Me.Friend_Folder_Fome_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Folder_Fome_Panel As Panel
    Friend WithEvents Friend_Folder_Button As Button
    Friend WithEvents Friend_Folder_Image_Button As Button
    Friend WithEvents Friend_Folder_Timer As Timer
    Private WithEvents Friend_Folder_Tool_Timer As Timer
End Class
