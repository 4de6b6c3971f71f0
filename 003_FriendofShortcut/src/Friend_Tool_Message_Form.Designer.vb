<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Tool_Message_Form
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
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Friend_Tool_Message_Form))
        Friend_Tool_Message_Panel = New Panel()
        Friend_Tool_Msg_Button = New Button()
        Friend_Tool_Msg_PictureBox = New PictureBox()
        Friend_Tool_Msg_Timer = New Timer(components)
        Friend_Tool_Message_Panel.SuspendLayout()
        CType(Friend_Tool_Msg_PictureBox, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Friend_Tool_Message_Panel
        ' 
        Friend_Tool_Message_Panel.Controls.Add(Friend_Tool_Msg_Button)
        Friend_Tool_Message_Panel.Controls.Add(Friend_Tool_Msg_PictureBox)
        Friend_Tool_Message_Panel.Dock = DockStyle.Fill
        Friend_Tool_Message_Panel.Location = New Point(0, 0)
        Friend_Tool_Message_Panel.Margin = New Padding(5, 7, 5, 7)
        Friend_Tool_Message_Panel.Name = "Friend_Tool_Message_Panel"
        Friend_Tool_Message_Panel.Size = New Size(544, 34)
        Friend_Tool_Message_Panel.TabIndex = 0
        ' 
        ' Friend_Tool_Msg_Button
        ' 
        Friend_Tool_Msg_Button.Dock = DockStyle.Fill
        Friend_Tool_Msg_Button.FlatStyle = FlatStyle.Popup
        Friend_Tool_Msg_Button.ForeColor = Color.White
        Friend_Tool_Msg_Button.Location = New Point(24, 0)
        Friend_Tool_Msg_Button.Margin = New Padding(5, 7, 5, 7)
        Friend_Tool_Msg_Button.Name = "Friend_Tool_Msg_Button"
        Friend_Tool_Msg_Button.Size = New Size(520, 34)
        Friend_Tool_Msg_Button.TabIndex = 1
        Friend_Tool_Msg_Button.Text = "1" & vbCrLf & "2" & vbCrLf & ""
        Friend_Tool_Msg_Button.TextAlign = ContentAlignment.MiddleLeft
        Friend_Tool_Msg_Button.UseVisualStyleBackColor = True
        ' 
        ' Friend_Tool_Msg_PictureBox
        ' 
        Friend_Tool_Msg_PictureBox.BackgroundImage = My.Resources.Resources.Shortcut_etc_32
        Friend_Tool_Msg_PictureBox.BackgroundImageLayout = ImageLayout.Zoom
        Friend_Tool_Msg_PictureBox.Dock = DockStyle.Left
        Friend_Tool_Msg_PictureBox.Location = New Point(0, 0)
        Friend_Tool_Msg_PictureBox.Margin = New Padding(5, 7, 5, 7)
        Friend_Tool_Msg_PictureBox.Name = "Friend_Tool_Msg_PictureBox"
        Friend_Tool_Msg_PictureBox.Size = New Size(24, 34)
        Friend_Tool_Msg_PictureBox.TabIndex = 0
        Friend_Tool_Msg_PictureBox.TabStop = False
        ' 
        ' Friend_Tool_Message_Form
        ' 
        AutoScaleDimensions = New SizeF(8F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.Black
        ClientSize = New Size(544, 34)
        ControlBox = False
        Controls.Add(Friend_Tool_Message_Panel)
        Font = New Font("ＭＳ ゴシック", 9.5F, FontStyle.Bold, GraphicsUnit.Point, CByte(128))
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(5, 7, 5, 7)
        Name = "Friend_Tool_Message_Form"
        ShowInTaskbar = False
        Text = "Friend of Shortcut_ToolTip"
        Friend_Tool_Message_Panel.ResumeLayout(False)
        CType(Friend_Tool_Msg_PictureBox, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents Friend_Tool_Message_Panel As Panel
    Friend WithEvents Friend_Tool_Msg_PictureBox As PictureBox
    Friend WithEvents Friend_Tool_Msg_Button As Button
    Friend WithEvents Friend_Tool_Msg_Timer As Timer
End Class
