<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Friend_Main_Form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Friend_Main_Form))
        Me.Friend_Main_Start_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Image_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Prog_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Control_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_ABC_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Folder_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Main_Proc_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Main_NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Friend_Exe_ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Friend_Main_Waatcher_Proc_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Main_Watcher_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Friend_Main_Add_Index_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Friend_Main_Start_Timer
        '
        '
        'Friend_Image_ImageList
        '
        Me.Friend_Image_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.Friend_Image_ImageList.ImageSize = New System.Drawing.Size(20, 20)
        Me.Friend_Image_ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Friend_Prog_ImageList
        '
        Me.Friend_Prog_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.Friend_Prog_ImageList.ImageSize = New System.Drawing.Size(20, 20)
        Me.Friend_Prog_ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Friend_Control_ImageList
        '
        Me.Friend_Control_ImageList.ImageStream = CType(resources.GetObject("Friend_Control_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_Control_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_Control_ImageList.Images.SetKeyName(0, "Friend_of_Shortcut.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(1, "Friend.ico")
        Me.Friend_Control_ImageList.Images.SetKeyName(2, "Index_Not_Use.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(3, "#004.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(4, "#003.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(5, "#002.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(6, "Image_Noy_Use.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(7, "#007.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(8, "Check_Ico_01.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(9, "Check_Ico_02.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(10, "Check_Ico_03.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(11, "Check_Ico.png")
        Me.Friend_Control_ImageList.Images.SetKeyName(12, "Limewire-Pro-2-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(13, "folder-flower-beige-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(14, "folder-flower-black-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(15, "folder-flower-blue-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(16, "folder-flower-green-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(17, "folder-flower-light-grey-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(18, "folder-flower-lila-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(19, "folder-flower-orange-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(20, "folder-flower-pink-icon[1].png")
        Me.Friend_Control_ImageList.Images.SetKeyName(21, "PC_001.png")
        '
        'Friend_ABC_ImageList
        '
        Me.Friend_ABC_ImageList.ImageStream = CType(resources.GetObject("Friend_ABC_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_ABC_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_ABC_ImageList.Images.SetKeyName(0, "A.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(1, "B.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(2, "C.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(3, "D.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(4, "E.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(5, "F.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(6, "G.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(7, "H.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(8, "I.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(9, "J.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(10, "K.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(11, "L.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(12, "M.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(13, "N.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(14, "O.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(15, "P.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(16, "Q.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(17, "R.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(18, "S.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(19, "T.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(20, "U.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(21, "V.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(22, "W.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(23, "X.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(24, "Y.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(25, "Z.png")
        Me.Friend_ABC_ImageList.Images.SetKeyName(26, "クエッション.jpg")
        '
        'Friend_Folder_ImageList
        '
        Me.Friend_Folder_ImageList.ImageStream = CType(resources.GetObject("Friend_Folder_ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Friend_Folder_ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.Friend_Folder_ImageList.Images.SetKeyName(0, "0.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(1, "1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(2, "2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(3, "3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(4, "4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(5, "5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(6, "6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(7, "7.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(8, "A1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(9, "A2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(10, "A3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(11, "A4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(12, "A5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(13, "A6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(14, "A7.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(15, "A8.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(16, "A12.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(17, "A13.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(18, "A14.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(19, "A15.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(20, "A16.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(21, "A17.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(22, "A18.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(23, "A19.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(24, "A20.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(25, "A21.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(26, "A22.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(27, "A23.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(28, "B1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(29, "B2.ico")
        Me.Friend_Folder_ImageList.Images.SetKeyName(30, "B3.ico")
        Me.Friend_Folder_ImageList.Images.SetKeyName(31, "C1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(32, "C2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(33, "C3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(34, "C4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(35, "C5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(36, "C6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(37, "C7.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(38, "C8.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(39, "C9.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(40, "C10.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(41, "C11.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(42, "C12.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(43, "C13.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(44, "D1.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(45, "D2.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(46, "D3.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(47, "D4.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(48, "D5.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(49, "D6.png")
        Me.Friend_Folder_ImageList.Images.SetKeyName(50, "D7.ico")
        '
        'Friend_Main_Proc_Timer
        '
        '
        'Friend_Main_NotifyIcon
        '
        Me.Friend_Main_NotifyIcon.Icon = CType(resources.GetObject("Friend_Main_NotifyIcon.Icon"), System.Drawing.Icon)
        Me.Friend_Main_NotifyIcon.Text = "Friend of Shortcut"
        Me.Friend_Main_NotifyIcon.Visible = True
        '
        'Friend_Exe_ImageList
        '
        Me.Friend_Exe_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.Friend_Exe_ImageList.ImageSize = New System.Drawing.Size(20, 20)
        Me.Friend_Exe_ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Friend_Main_Waatcher_Proc_Timer
        '
        '
        'Friend_Main_Watcher_Timer
        '
        '
        'Friend_Main_Add_Index_Timer
        '
        Me.Friend_Main_Add_Index_Timer.Enabled = True
        Me.Friend_Main_Add_Index_Timer.Interval = 200
        '
        'Friend_Main_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(10, 8)
        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Friend_Main_Form"
        Me.Opacity = 0R
        Me.Text = "Friend of Shortcut"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Friend_Main_Start_Timer As Timer
    Public WithEvents Friend_Image_ImageList As ImageList
    Public WithEvents Friend_Prog_ImageList As ImageList
    Friend WithEvents Friend_Control_ImageList As ImageList
    Public WithEvents Friend_ABC_ImageList As ImageList
    Friend WithEvents Friend_Folder_ImageList As ImageList
    Friend WithEvents Friend_Main_Proc_Timer As Timer
    Friend WithEvents Friend_Main_NotifyIcon As NotifyIcon
    Public WithEvents Friend_Exe_ImageList As ImageList
    Friend WithEvents Friend_Main_Waatcher_Proc_Timer As Timer
    Friend WithEvents Friend_Main_Watcher_Timer As Timer
    Friend WithEvents Friend_Main_Add_Index_Timer As Timer
End Class
