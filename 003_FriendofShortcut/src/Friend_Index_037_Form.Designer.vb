<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Index_037_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Index_037_Form))
        Me.Friend_Index_Panel = New System.Windows.Forms.Panel()
        Me.Friend_Index_Button = New System.Windows.Forms.Button()
        Me.Friend_Index_Image_Button = New System.Windows.Forms.Button()
        Me.Friend_Drop_Timer_037 = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Index_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Index_Panel
        '
        Me.Friend_Index_Panel.Controls.Add(Me.Friend_Index_Button)
        Me.Friend_Index_Panel.Controls.Add(Me.Friend_Index_Image_Button)
        Me.Friend_Index_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Index_Panel.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Index_Panel.Name = "Friend_Index_Panel"
        Me.Friend_Index_Panel.Size = New System.Drawing.Size(330, 62)
        Me.Friend_Index_Panel.TabIndex = 4
        '
        'Friend_Index_Button
        '
        Me.Friend_Index_Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Friend_Index_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Index_Button.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Index_Button.Location = New System.Drawing.Point(24, 0)
        Me.Friend_Index_Button.Name = "Friend_Index_Button"
        Me.Friend_Index_Button.Size = New System.Drawing.Size(306, 62)
        Me.Friend_Index_Button.TabIndex = 1
        Me.Friend_Index_Button.Text = "I"
        Me.Friend_Index_Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Friend_Index_Button.UseVisualStyleBackColor = True
        '
        'Friend_Index_Image_Button
        '
        Me.Friend_Index_Image_Button.BackColor = System.Drawing.Color.Black
        Me.Friend_Index_Image_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Friend_Index_Image_Button.Dock = System.Windows.Forms.DockStyle.Left
        Me.Friend_Index_Image_Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Friend_Index_Image_Button.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Image_Button.ForeColor = System.Drawing.Color.White
        Me.Friend_Index_Image_Button.Location = New System.Drawing.Point(0, 0)
        Me.Friend_Index_Image_Button.Name = "Friend_Index_Image_Button"
        Me.Friend_Index_Image_Button.Size = New System.Drawing.Size(24, 62)
        Me.Friend_Index_Image_Button.TabIndex = 0
        Me.Friend_Index_Image_Button.Text = "001"
        Me.Friend_Index_Image_Button.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Friend_Index_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Drop_Timer_037
        '
        '
        'Friend_Index_037_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(330, 62)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Index_Panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Index_037_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Index_037_Form"
        Me.Friend_Index_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Index_Panel As Panel
    Friend WithEvents Friend_Index_Button As Button
    Friend WithEvents Friend_Index_Image_Button As Button
    Friend WithEvents Friend_Drop_Timer_037 As Timer
End Class
