<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Friend_Index_029_Form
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
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Index_029_Form))
        Friend_Index_Panel = New System.Windows.Forms.Panel()
        Friend_Index_Button = New System.Windows.Forms.Button()
        Friend_Index_Image_Button = New System.Windows.Forms.Button()
        Friend_Drop_Timer_029 = New System.Windows.Forms.Timer(components)
        Friend_Index_Panel.SuspendLayout()
        SuspendLayout()
        ' 
        ' Friend_Index_Panel
        ' 
        Friend_Index_Panel.Controls.Add(Friend_Index_Button)
        Friend_Index_Panel.Controls.Add(Friend_Index_Image_Button)
        Friend_Index_Panel.Dock = DockStyle.Fill
        Friend_Index_Panel.Location = New Point(0, 0)
        Friend_Index_Panel.Name = "Friend_Index_Panel"
        Friend_Index_Panel.Size = New Size(381, 63)
        Friend_Index_Panel.TabIndex = 3
        ' 
        ' Friend_Index_Button
        ' 
        Friend_Index_Button.Dock = DockStyle.Fill
        Friend_Index_Button.FlatStyle = FlatStyle.Popup
        Friend_Index_Button.Font = New Font("ＭＳ ゴシック", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        Friend_Index_Button.ForeColor = Color.White
        Friend_Index_Button.ImageAlign = ContentAlignment.MiddleLeft
        Friend_Index_Button.Location = New Point(24, 0)
        Friend_Index_Button.Name = "Friend_Index_Button"
        Friend_Index_Button.Size = New Size(357, 63)
        Friend_Index_Button.TabIndex = 1
        Friend_Index_Button.Text = "I"
        Friend_Index_Button.TextAlign = ContentAlignment.MiddleLeft
        Friend_Index_Button.UseVisualStyleBackColor = True
        ' 
        ' Friend_Index_Image_Button
        ' 
        Friend_Index_Image_Button.BackColor = Color.Black
        Friend_Index_Image_Button.BackgroundImageLayout = ImageLayout.Zoom
        Friend_Index_Image_Button.Dock = DockStyle.Left
        Friend_Index_Image_Button.FlatStyle = FlatStyle.Popup
        Friend_Index_Image_Button.Font = New Font("MS UI Gothic", 5.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Friend_Index_Image_Button.ForeColor = Color.White
        Friend_Index_Image_Button.Location = New Point(0, 0)
        Friend_Index_Image_Button.Name = "Friend_Index_Image_Button"
        Friend_Index_Image_Button.Size = New Size(24, 63)
        Friend_Index_Image_Button.TabIndex = 0
        Friend_Index_Image_Button.Text = "001"
        Friend_Index_Image_Button.TextAlign = ContentAlignment.BottomCenter
        Friend_Index_Image_Button.UseVisualStyleBackColor = False
        ' 
        ' Friend_Drop_Timer_029
        ' 
        ' 
        ' Friend_Index_029_Form
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.Gray
        ClientSize = New Size(381, 63)
        ControlBox = False
        Controls.Add(Friend_Index_Panel)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "Friend_Index_029_Form"
        ShowInTaskbar = False
        Text = "Friend_Index_029_Form"
        Friend_Index_Panel.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents Friend_Index_Panel As Panel
    Friend WithEvents Friend_Index_Button As Button
    Friend WithEvents Friend_Index_Image_Button As Button
    Friend WithEvents Friend_Drop_Timer_029 As Timer
End Class
