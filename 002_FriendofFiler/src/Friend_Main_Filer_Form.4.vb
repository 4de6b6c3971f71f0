Imports System.Security.Cryptography

Partial Public Class Friend_Main_Filer_Form
    Inherits Form

    ''' <summary>
    ''' The body is empty, so calling this changes no state.
    ''' </summary>
    Public Sub Friend_Public_Sub_Index_Close_Reqest()

    End Sub

End Class
