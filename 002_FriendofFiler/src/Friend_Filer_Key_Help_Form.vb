' Help window placed by shared module values; its help button opens the program's help file in
' Explorer, then closes the window.
Imports System.Diagnostics
Public Class Friend_Filer_Key_Help_Form
    Private Sub Friend_Help_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = Friend_Module_Table.dtLeft_Form_Req_Top
        Me.Left = Friend_Module_Table.dtLeft_Form_Req_Left
        Me.TopMost = True
    End Sub
#Region "閉じるボタン"
    Private Sub Friend_Help_Close_Button_Click(sender As Object, e As EventArgs) Handles Friend_Help_Close_Button.Click
        Me.Close()
        Me.Dispose()

    End Sub
#End Region
#Region "このプログラムのヘルプ"
    Private Sub Friend_Help_Activ_Button_Click(sender As Object, e As EventArgs) Handles Friend_Help_Activ_Button.Click
        ' The two values are joined directly, so any path separator must already be in one of
        ' them.
        Process.Start("EXPLORER.EXE", Friend_Module_Table.dcProgram_Home_Dir & Friend_Module_Table.dcProgram_Help_Filer)
        ' Reuses the close button's handler, so the form is closed and disposed.
        Friend_Help_Close_Button.PerformClick()
    End Sub
#End Region
End Class
