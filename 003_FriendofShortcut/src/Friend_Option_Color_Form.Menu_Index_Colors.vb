' Lets the user edit or restore four colour pairs, each a background and a font colour: the menu
' button, the shortcut buttons, the folder index and the file index. Each Update handler copies
' the current pair into shared dtColor_Form_Input_* fields and opens Friend_Option_Color_Sub_Form
' modally. When dtColor_Form_Return is 0 afterwards, the handler copies the shared
' dtColor_Form_Output_* fields back and repaints the matching preview button. Each Reset handler
' instead copies the dtColor_Input_* pair over the dtColor_Output_* pair and repaints. The dialog
' and these handlers share data only through those fields, so inputs are written before ShowDialog
' and outputs are read after it returns.
Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the menu button pair. The dialog is seeded from the dtColor_Output_Menu_Button_*
    ''' values, not the dtColor_Input_* ones, so reopening it starts from the last accepted choice
    ''' rather than from the values Reset restores.
    ''' </summary>
    Private Sub Friend_Color_Menu_Update_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Menu_Update_Button.Click

        ' Placement and heading go into shared fields before the dialog opens. The menu and
        ' shortcut handlers use 196 here, and the two index handlers use 338.
        dtColor_Form_Top = 196
        ' This is the right edge of this form. For example, Left 100 and Width 420 give 520.
        dtColor_Form_Left = Me.Left + Me.Width
        dtColor_Form_Color_Title = "メニュー"

        ' Each colour travels as seven values: number, name, Color, and the R, G, B and A parts.
        ' All seven are copied together so the dialog is never handed a number from one colour and
        ' parts from another.
        dtColor_Form_Input_Back_Color_No = dtColor_Output_Menu_Button_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Menu_Button_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Menu_Button
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Menu_Button_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Menu_Button_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Menu_Button_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Menu_Button_A

        ' The font colour goes in its own group of seven fields, separate from the background
        ' group, so the dialog receives both halves of the pair.
        dtColor_Form_Input_Font_Color_No = dtColor_Output_Menu_Button_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Menu_Button_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Menu_Button_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Menu_Button_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Menu_Button_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Menu_Button_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Menu_Button_Font_A

        ' ShowDialog blocks until the dialog closes. That is why the shared output fields and
        ' dtColor_Form_Return can be read on the lines right after it.
        Friend_Option_Color_Sub_Form.ShowDialog()
        ' A form shown with ShowDialog is only hidden when it closes, so Dispose releases it here.
        ' The results are not lost because they sit in shared fields, not on the dialog.
        Friend_Option_Color_Sub_Form.Dispose()

        ' Zero is the only return value that commits. Any other value leaves the stored menu pair
        ' and its preview exactly as they were.
        If dtColor_Form_Return = 0 Then

            ' The stored pair is overwritten only inside this branch, so a dialog that does not
            ' return 0 cannot half-apply a colour.
            dtColor_Output_Menu_Button_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Menu_Button_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Menu_Button = dtColor_Form_Output_Back_Color
            dtColor_Output_Menu_Button_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Menu_Button_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Menu_Button_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Menu_Button_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Menu_Button_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Menu_Button_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Menu_Button_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Menu_Button_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Menu_Button_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Menu_Button_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Menu_Button_Font_A = dtColor_Form_Output_Font_Color_A

            ' The preview shows the committed pair: the background on BackColor and the font
            ' colour on ForeColor.
            Friend_Color_Menu_Image_Button.BackColor = dtColor_Output_Menu_Button
            Friend_Color_Menu_Image_Button.ForeColor = dtColor_Output_Menu_Button_Font

        End If

    End Sub

    ''' <summary>
    ''' Restores the menu pair from dtColor_Input_Menu_Button_* and discards any colour accepted
    ''' through the update button. No dialog opens and no return code is checked, so the copy always
    ''' happens.
    ''' </summary>
    Private Sub Friend_Color_Menu_Reset_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Menu_Reset_Button.Click

        ' All fourteen values are copied, so the number, name and R, G, B, A parts stay matched to
        ' the restored Color.
        dtColor_Output_Menu_Button_No = dtColor_Input_Menu_Button_No
        dtColor_Output_Menu_Button_Name = dtColor_Input_Menu_Button_Name
        dtColor_Output_Menu_Button = dtColor_Input_Menu_Button
        dtColor_Output_Menu_Button_R = dtColor_Input_Menu_Button_R
        dtColor_Output_Menu_Button_G = dtColor_Input_Menu_Button_G
        dtColor_Output_Menu_Button_B = dtColor_Input_Menu_Button_B
        dtColor_Output_Menu_Button_A = dtColor_Input_Menu_Button_A

        dtColor_Output_Menu_Button_Font_No = dtColor_Input_Menu_Button_Font_No
        dtColor_Output_Menu_Button_Font_Name = dtColor_Input_Menu_Button_Font_Name
        dtColor_Output_Menu_Button_Font = dtColor_Input_Menu_Button_Font
        dtColor_Output_Menu_Button_Font_R = dtColor_Input_Menu_Button_Font_R
        dtColor_Output_Menu_Button_Font_G = dtColor_Input_Menu_Button_Font_G
        dtColor_Output_Menu_Button_Font_B = dtColor_Input_Menu_Button_Font_B
        dtColor_Output_Menu_Button_Font_A = dtColor_Input_Menu_Button_Font_A


        ' Repainting after the copy keeps the preview in step with the stored pair. Without it,
        ' the button would still show the discarded colours.
        Friend_Color_Menu_Image_Button.BackColor = dtColor_Output_Menu_Button
        Friend_Color_Menu_Image_Button.ForeColor = dtColor_Output_Menu_Button_Font


    End Sub

    ''' <summary>
    ''' Follows the same flow as the menu update, but for the shortcut pair
    ''' (dtColor_Output_Shcat_Button_*) and its own preview button and heading.
    ''' </summary>
    Private Sub Friend_Color_Shcat_Update_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Shcat_Update_Button.Click

        dtColor_Form_Top = 196
        dtColor_Form_Left = Me.Left + Me.Width
        dtColor_Form_Color_Title = "ショートカット"

        ' The current shortcut values, not the dtColor_Input_Shcat_* values Reset uses, seed the
        ' dialog.
        dtColor_Form_Input_Back_Color_No = dtColor_Output_Shcat_Button_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Shcat_Button_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Shcat_Button
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Shcat_Button_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Shcat_Button_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Shcat_Button_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Shcat_Button_A

        dtColor_Form_Input_Font_Color_No = dtColor_Output_Shcat_Button_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Shcat_Button_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Shcat_Button_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Shcat_Button_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Shcat_Button_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Shcat_Button_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Shcat_Button_Font_A

        ' The dialog gets its inputs only from the fields written above. All four update handlers
        ' open Friend_Option_Color_Sub_Form this way, so each one rewrites the title and both
        ' colour groups before showing it.
        Friend_Option_Color_Sub_Form.ShowDialog()
        Friend_Option_Color_Sub_Form.Dispose()

        ' The same commit rule applies: only a return of 0 copies the dialog results into the
        ' shortcut pair.
        If dtColor_Form_Return = 0 Then

            dtColor_Output_Shcat_Button_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Shcat_Button_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Shcat_Button = dtColor_Form_Output_Back_Color
            dtColor_Output_Shcat_Button_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Shcat_Button_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Shcat_Button_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Shcat_Button_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Shcat_Button_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Shcat_Button_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Shcat_Button_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Shcat_Button_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Shcat_Button_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Shcat_Button_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Shcat_Button_Font_A = dtColor_Form_Output_Font_Color_A


            ' Only the shortcut preview is repainted. The menu and index previews are left
            ' untouched.
            Friend_Color_Shcat_Image_Button.BackColor = dtColor_Output_Shcat_Button
            Friend_Color_Shcat_Image_Button.ForeColor = dtColor_Output_Shcat_Button_Font

        End If

    End Sub

    ''' <summary>
    ''' Reverts the shortcut pair to dtColor_Input_Shcat_Button_* without opening the dialog, so it
    ''' works even if the dialog was never used.
    ''' </summary>
    Private Sub Friend_Color_Shcat_Reset_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Shcat_Reset_Button.Click

        dtColor_Output_Shcat_Button_No = dtColor_Input_Shcat_Button_No
        dtColor_Output_Shcat_Button_Name = dtColor_Input_Shcat_Button_Name
        dtColor_Output_Shcat_Button = dtColor_Input_Shcat_Button
        dtColor_Output_Shcat_Button_R = dtColor_Input_Shcat_Button_R
        dtColor_Output_Shcat_Button_G = dtColor_Input_Shcat_Button_G
        dtColor_Output_Shcat_Button_B = dtColor_Input_Shcat_Button_B
        dtColor_Output_Shcat_Button_A = dtColor_Input_Shcat_Button_A

        dtColor_Output_Shcat_Button_Font_No = dtColor_Input_Shcat_Button_Font_No
        dtColor_Output_Shcat_Button_Font_Name = dtColor_Input_Shcat_Button_Font_Name
        dtColor_Output_Shcat_Button_Font = dtColor_Input_Shcat_Button_Font
        dtColor_Output_Shcat_Button_Font_R = dtColor_Input_Shcat_Button_Font_R
        dtColor_Output_Shcat_Button_Font_G = dtColor_Input_Shcat_Button_Font_G
        dtColor_Output_Shcat_Button_Font_B = dtColor_Input_Shcat_Button_Font_B
        dtColor_Output_Shcat_Button_Font_A = dtColor_Input_Shcat_Button_Font_A


        ' The preview is updated from the restored values, which keeps the button and the stored
        ' pair matching.
        Friend_Color_Shcat_Image_Button.BackColor = dtColor_Output_Shcat_Button
        Friend_Color_Shcat_Image_Button.ForeColor = dtColor_Output_Shcat_Button_Font

    End Sub

    ''' <summary>
    ''' Edits the folder index pair. Its background fields use the Back suffix
    ''' (dtColor_Output_Index_Folder_Back_*) where the menu and shortcut fields use Button.
    ''' </summary>
    Private Sub Friend_Color_Index_Folder_Update_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Index_Folder_Update_Button.Click

        ' The index handlers share 338 as this value, which differs from the 196 used for the menu
        ' and shortcut pairs.
        dtColor_Form_Top = 338
        dtColor_Form_Left = Me.Left + Me.Width
        dtColor_Form_Color_Title = "Ｆｏｌｄｅｒインデックス"

        dtColor_Form_Input_Back_Color_No = dtColor_Output_Index_Folder_Back_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Index_Folder_Back_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Index_Folder_Back
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Index_Folder_Back_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Index_Folder_Back_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Index_Folder_Back_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Index_Folder_Back_A

        dtColor_Form_Input_Font_Color_No = dtColor_Output_Index_Folder_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Index_Folder_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Index_Folder_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Index_Folder_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Index_Folder_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Index_Folder_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Index_Folder_Font_A

        ' Shown modally like the other update handlers, so control returns here only after the
        ' dialog closes.
        Friend_Option_Color_Sub_Form.ShowDialog()
        Friend_Option_Color_Sub_Form.Dispose()

        ' Any nonzero return keeps the previous folder index colours and leaves the preview as it
        ' was.
        If dtColor_Form_Return = 0 Then

            dtColor_Output_Index_Folder_Back_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Index_Folder_Back_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Index_Folder_Back = dtColor_Form_Output_Back_Color
            dtColor_Output_Index_Folder_Back_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Index_Folder_Back_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Index_Folder_Back_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Index_Folder_Back_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Index_Folder_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Index_Folder_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Index_Folder_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Index_Folder_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Index_Folder_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Index_Folder_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Index_Folder_Font_A = dtColor_Form_Output_Font_Color_A

            ' The folder index preview takes the committed Back colour as BackColor and the Font
            ' colour as ForeColor.
            Friend_Color_Index_Folder_Image_Button.BackColor = dtColor_Output_Index_Folder_Back
            Friend_Color_Index_Folder_Image_Button.ForeColor = dtColor_Output_Index_Folder_Font

        End If

    End Sub

    ''' <summary>
    ''' Restores the folder index pair from dtColor_Input_Index_Folder_*, with all fourteen values
    ''' copied so that no part of a colour is left stale.
    ''' </summary>
    Private Sub Friend_Color_Index_Folder_Reset_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Index_Folder_Reset_Button.Click

        dtColor_Output_Index_Folder_Back_No = dtColor_Input_Index_Folder_Back_No
        dtColor_Output_Index_Folder_Back_Name = dtColor_Input_Index_Folder_Back_Name
        dtColor_Output_Index_Folder_Back = dtColor_Input_Index_Folder_Back
        dtColor_Output_Index_Folder_Back_R = dtColor_Input_Index_Folder_Back_R
        dtColor_Output_Index_Folder_Back_G = dtColor_Input_Index_Folder_Back_G
        dtColor_Output_Index_Folder_Back_B = dtColor_Input_Index_Folder_Back_B
        dtColor_Output_Index_Folder_Back_A = dtColor_Input_Index_Folder_Back_A

        dtColor_Output_Index_Folder_Font_No = dtColor_Input_Index_Folder_Font_No
        dtColor_Output_Index_Folder_Font_Name = dtColor_Input_Index_Folder_Font_Name
        dtColor_Output_Index_Folder_Font = dtColor_Input_Index_Folder_Font
        dtColor_Output_Index_Folder_Font_R = dtColor_Input_Index_Folder_Font_R
        dtColor_Output_Index_Folder_Font_G = dtColor_Input_Index_Folder_Font_G
        dtColor_Output_Index_Folder_Font_B = dtColor_Input_Index_Folder_Font_B
        dtColor_Output_Index_Folder_Font_A = dtColor_Input_Index_Folder_Font_A

        ' The preview is repainted so it matches the restored folder index colours at once.
        Friend_Color_Index_Folder_Image_Button.BackColor = dtColor_Output_Index_Folder_Back
        Friend_Color_Index_Folder_Image_Button.ForeColor = dtColor_Output_Index_Folder_Font

    End Sub

    ''' <summary>
    ''' Edits the file index pair. It uses the same title-and-placement setup as the folder index
    ''' handler, but with its own field group dtColor_Output_Index_File_*.
    ''' </summary>
    Private Sub Friend_Color_Index_File_Update_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Index_File_Update_Button.Click

        dtColor_Form_Top = 338
        dtColor_Form_Left = Me.Left + Me.Width
        dtColor_Form_Color_Title = "Ｆｉｌｅインデックス"

        dtColor_Form_Input_Back_Color_No = dtColor_Output_Index_File_Back_No
        dtColor_Form_Input_Back_Color_Name = dtColor_Output_Index_File_Back_Name
        dtColor_Form_Input_Back_Color = dtColor_Output_Index_File_Back
        dtColor_Form_Input_Back_Color_R = dtColor_Output_Index_File_Back_R
        dtColor_Form_Input_Back_Color_G = dtColor_Output_Index_File_Back_G
        dtColor_Form_Input_Back_Color_B = dtColor_Output_Index_File_Back_B
        dtColor_Form_Input_Back_Color_A = dtColor_Output_Index_File_Back_A


        ' The font group is passed in the same way as the background group, so the dialog gets
        ' both halves of the file index pair.
        dtColor_Form_Input_Font_Color_No = dtColor_Output_Index_File_Font_No
        dtColor_Form_Input_Font_Color_Name = dtColor_Output_Index_File_Font_Name
        dtColor_Form_Input_Font_Color = dtColor_Output_Index_File_Font
        dtColor_Form_Input_Font_Color_R = dtColor_Output_Index_File_Font_R
        dtColor_Form_Input_Font_Color_G = dtColor_Output_Index_File_Font_G
        dtColor_Form_Input_Font_Color_B = dtColor_Output_Index_File_Font_B
        dtColor_Form_Input_Font_Color_A = dtColor_Output_Index_File_Font_A

        ' The dialog opens modally, then is disposed. The results stay readable through the shared
        ' fields after Dispose.
        Friend_Option_Color_Sub_Form.ShowDialog()
        Friend_Option_Color_Sub_Form.Dispose()

        ' Only 0 commits. Any other value leaves the file index pair untouched.
        If dtColor_Form_Return = 0 Then

            dtColor_Output_Index_File_Back_No = dtColor_Form_Output_Back_Color_No
            dtColor_Output_Index_File_Back_Name = dtColor_Form_Output_Back_Color_Name
            dtColor_Output_Index_File_Back = dtColor_Form_Output_Back_Color
            dtColor_Output_Index_File_Back_R = dtColor_Form_Output_Back_Color_R
            dtColor_Output_Index_File_Back_G = dtColor_Form_Output_Back_Color_G
            dtColor_Output_Index_File_Back_B = dtColor_Form_Output_Back_Color_B
            dtColor_Output_Index_File_Back_A = dtColor_Form_Output_Back_Color_A

            dtColor_Output_Index_File_Font_No = dtColor_Form_Output_Font_Color_No
            dtColor_Output_Index_File_Font_Name = dtColor_Form_Output_Font_Color_Name
            dtColor_Output_Index_File_Font = dtColor_Form_Output_Font_Color
            dtColor_Output_Index_File_Font_R = dtColor_Form_Output_Font_Color_R
            dtColor_Output_Index_File_Font_G = dtColor_Form_Output_Font_Color_G
            dtColor_Output_Index_File_Font_B = dtColor_Form_Output_Font_Color_B
            dtColor_Output_Index_File_Font_A = dtColor_Form_Output_Font_Color_A

            ' The file index preview shows the newly committed background and font colours.
            Friend_Color_Index_File_Image_Button.BackColor = dtColor_Output_Index_File_Back
            Friend_Color_Index_File_Image_Button.ForeColor = dtColor_Output_Index_File_Font
        End If

    End Sub

    ''' <summary>
    ''' Restores the file index pair from dtColor_Input_Index_File_* unconditionally, overriding
    ''' whatever the dialog last committed.
    ''' </summary>
    Private Sub Friend_Color_Index_File_Reset_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Friend_Color_Index_File_Reset_Button.Click

        dtColor_Output_Index_File_Back_No = dtColor_Input_Index_File_Back_No
        dtColor_Output_Index_File_Back_Name = dtColor_Input_Index_File_Back_Name
        dtColor_Output_Index_File_Back = dtColor_Input_Index_File_Back
        dtColor_Output_Index_File_Back_R = dtColor_Input_Index_File_Back_R
        dtColor_Output_Index_File_Back_G = dtColor_Input_Index_File_Back_G
        dtColor_Output_Index_File_Back_B = dtColor_Input_Index_File_Back_B
        dtColor_Output_Index_File_Back_A = dtColor_Input_Index_File_Back_A

        dtColor_Output_Index_File_Font_No = dtColor_Input_Index_File_Font_No
        dtColor_Output_Index_File_Font_Name = dtColor_Input_Index_File_Font_Name
        dtColor_Output_Index_File_Font = dtColor_Input_Index_File_Font
        dtColor_Output_Index_File_Font_R = dtColor_Input_Index_File_Font_R
        dtColor_Output_Index_File_Font_G = dtColor_Input_Index_File_Font_G
        dtColor_Output_Index_File_Font_B = dtColor_Input_Index_File_Font_B
        dtColor_Output_Index_File_Font_A = dtColor_Input_Index_File_Font_A

        ' The preview is repainted from the restored values, so the button and the stored pair
        ' agree after a reset.
        Friend_Color_Index_File_Image_Button.BackColor = dtColor_Output_Index_File_Back
        Friend_Color_Index_File_Image_Button.ForeColor = dtColor_Output_Index_File_Font

    End Sub

End Class
