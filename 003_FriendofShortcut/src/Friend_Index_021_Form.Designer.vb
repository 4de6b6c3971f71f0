<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Index_021_Form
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
        Me.components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Friend_Index_021_Form))
        Me.Friend_Index_Panel = New Panel()
        Me.Friend_Index_Button = New Button()
        Me.Friend_Index_Image_Button = New Button()
        Me.Friend_Drop_Timer_021 = New Timer(Me.components)
        Me.Friend_Index_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Friend_Index_Panel
        '
        Me.Friend_Index_Panel.Controls.Add(Me.Friend_Index_Button)
        Me.Friend_Index_Panel.Controls.Add(Me.Friend_Index_Image_Button)
        Me.Friend_Index_Panel.Dock = DockStyle.Fill
        Me.Friend_Index_Panel.Location = New Point(0, 0)
        Me.Friend_Index_Panel.Name = "Friend_Index_Panel"
        Me.Friend_Index_Panel.Size = New Size(390, 64)
        Me.Friend_Index_Panel.TabIndex = 3
        '
        'Friend_Index_Button
        '
        Me.Friend_Index_Button.Dock = DockStyle.Fill
        Me.Friend_Index_Button.FlatStyle = FlatStyle.Popup
        Me.Friend_Index_Button.Font = New Font("ＭＳ ゴシック", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Button.ForeColor = Color.White
        Me.Friend_Index_Button.ImageAlign = ContentAlignment.MiddleLeft
        Me.Friend_Index_Button.Location = New Point(24, 0)
        Me.Friend_Index_Button.Name = "Friend_Index_Button"
        Me.Friend_Index_Button.Size = New Size(366, 64)
        Me.Friend_Index_Button.TabIndex = 1
        Me.Friend_Index_Button.Text = "I"
        Me.Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        Me.Friend_Index_Button.UseVisualStyleBackColor = True
        '
        'Friend_Index_Image_Button
        '
        Me.Friend_Index_Image_Button.BackColor = Color.Black
        Me.Friend_Index_Image_Button.BackgroundImageLayout = ImageLayout.Zoom
        Me.Friend_Index_Image_Button.Dock = DockStyle.Left
        Me.Friend_Index_Image_Button.FlatStyle = FlatStyle.Popup
        Me.Friend_Index_Image_Button.Font = New Font("MS UI Gothic", 5.25!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
        Me.Friend_Index_Image_Button.ForeColor = Color.White
        Me.Friend_Index_Image_Button.Location = New Point(0, 0)
        Me.Friend_Index_Image_Button.Name = "Friend_Index_Image_Button"
        Me.Friend_Index_Image_Button.Size = New Size(24, 64)
        Me.Friend_Index_Image_Button.TabIndex = 0
        Me.Friend_Index_Image_Button.Text = "001"
        Me.Friend_Index_Image_Button.TextAlign = ContentAlignment.BottomCenter
        Me.Friend_Index_Image_Button.UseVisualStyleBackColor = False
        '
        'Friend_Drop_Timer_021
        '
        '
        'Friend_Index_021_Form
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.Gray
        Me.ClientSize = New Size(390, 64)
        Me.ControlBox = False
        Me.Controls.Add(Me.Friend_Index_Panel)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.Name = "Friend_Index_021_Form"
        Me.ShowInTaskbar = False
        Me.Text = "Friend_Index_021_Form"
        Me.Friend_Index_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Friend_Index_Panel As Panel
    Friend WithEvents Friend_Index_Button As Button
    Friend WithEvents Friend_Index_Image_Button As Button
    Friend WithEvents Friend_Drop_Timer_021 As Timer
End Class
