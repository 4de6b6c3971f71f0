' Partial Windows Forms class for Folder_Mente_Form that declares its buttons, panels, timer and
' two Point fields, and ties its lifetime together. The constructor builds the controls, and
' Dispose tears them down. The WithEvents fields let event handlers bind to these controls with
' Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Folder_Mente_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents control field stays Nothing until
    ''' it creates and assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose call (disposing True), not
            ' from a finalizer, and it may be Nothing when no component was registered.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base disposal still runs even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to a WithEvents field moves its Handles-bound handlers to that new
    ''' instance.
    ''' </summary>
    Friend WithEvents Mente_Page_UP_Button As System.Windows.Forms.Button
    Friend WithEvents Mente_Page_DOWN_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_002 As System.Windows.Forms.Panel
    Friend WithEvents Mente_Delete_Button As System.Windows.Forms.Button
    Friend WithEvents Mente_UNDO_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_003 As System.Windows.Forms.Panel
    Friend WithEvents Mente_DROP_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_004 As System.Windows.Forms.Panel
    Friend WithEvents Mente_Line_UP_Button As System.Windows.Forms.Button
    Friend WithEvents Mente_Line_DOWN_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_005 As System.Windows.Forms.Panel
    Friend WithEvents Mente_アンカー_Button As System.Windows.Forms.Button
    Friend WithEvents Mente_Index_削除_未使用_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_006 As System.Windows.Forms.Panel
    Friend WithEvents Mente_ReSet_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_007 As System.Windows.Forms.Panel
    Friend WithEvents Mente_Menu_Re_Set_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel_008 As System.Windows.Forms.Panel
    Friend WithEvents Mente_Index_未使用_追加_Button As System.Windows.Forms.Button
    Friend WithEvents Friend_Menu_Panel As System.Windows.Forms.Panel
    Friend WithEvents Mente_Panel_Button As System.Windows.Forms.Button
    Friend WithEvents Mente_All_Check_Button As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so handlers can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Friend_Tool_Msg_Timer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Both Point fields start at (0,0) until assigned.
    ''' </summary>
    Private ptPonit_Start As Point
    Private ptPonit_Mouse As Point
End Class
