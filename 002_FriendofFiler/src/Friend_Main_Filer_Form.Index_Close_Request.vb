Imports System.Security.Cryptography

Partial Public Class Friend_Main_Filer_Form
    Inherits Form

    Private WithEvents Friend_Index_Close_Timer As New Timer
    ''' <summary>
    ''' Closes the filer's index tabs after an entry's action, 200 ms later so that the tab whose
    ''' handler asked for it has returned first.
    ''' </summary>
    Public Sub Friend_Public_Sub_Index_Close_Reqest()
        Friend_Index_Close_Timer.Interval = 200
        Friend_Index_Close_Timer.Enabled = True
    End Sub
    Private Sub Friend_Index_Close_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Index_Close_Timer.Tick
        Friend_Index_Close_Timer.Enabled = False
        dtFolder_Control_Reqest = "T"
        Call Friend_Main_Folder_Index_Form_Term()
        dtFolder_Form_Filer_Mode = "Close"
    End Sub

End Class
