Partial Public Class Friend_Option_Color_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes without copying anything, so choices made in the dialog are neither copied into
    ''' Friend_Module_Table nor saved.
    ''' </summary>
    Private Sub Friend_Menu_閉じる_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_閉じる_Button.Click
        ' Only the dialog closes here. Friend_Module_Table and the registry still hold the values
        ' from the last time 反映 ran, and this handler resets nothing in Friend_Module_Color, so
        ' that module keeps whatever the dialog last put there.
        Close()
    End Sub

#Region "「反映」メニュー"

    ''' <summary>
    ''' The click only forwards to the procedure, so a direct call to it runs the same copy, save
    ''' and close.
    ''' </summary>
    Private Sub Friend_Menu_反映_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_反映_Button.Click
        ' Neither sender nor e is passed on because the procedure reads only module fields.
        ' Calling it from code therefore needs no event arguments and has the same effect as a
        ' click, including closing the form at its end.
        Call Friend_Menu_反映_Button_Proc()
    End Sub

    ''' <summary>
    ''' Copies each display element's chosen values from Friend_Module_Color into
    ''' Friend_Module_Table, then saves to the registry and closes the dialog. Every element has the
    ''' same seven fields in the same order: No, Name, the color itself, and its R, G, B and A
    ''' parts. A new element needs all seven lines here. A group copied only in part leaves its
    ''' number, name and channel values out of step with one another.
    ''' </summary>
    Private Sub Friend_Menu_反映_Button_Proc()
        '========================================
        '  「反映」メニュー
        '========================================
        'Option_Color_Table
        Friend_Module_Table.dtOption_Color_Form_Color_No = Friend_Module_Color.dtColor_Output_Form_Color_No
        ' Each line reads one Friend_Module_Color field and writes one Friend_Module_Table field,
        ' and no line here reads a field that an earlier line wrote. The values that reach the
        ' table therefore do not depend on the order of the lines; the fixed order only makes
        ' groups easy to compare.
        Friend_Module_Table.dtOption_Color_Form_Color_Name = Friend_Module_Color.dtColor_Output_Form_Color_Name
        ' The whole color and its four channels are copied side by side, and nothing here derives
        ' one from the other. Suppose Friend_Module_Color held a color whose red part is 255 while
        ' the matching R field held 0. The table would receive both values unchanged, so color and
        ' channels agree in the table only if they already agreed in the source.
        Friend_Module_Table.dtOption_Color_Form_Color = Friend_Module_Color.dtColor_Output_Form_Color
        ' R, G and B follow the color in the same order in every set, so a skipped or doubled
        ' channel shows up when a set is laid beside its neighbour.
        Friend_Module_Table.dtOption_Color_Form_Color_R = Friend_Module_Color.dtColor_Output_Form_Color_R
        Friend_Module_Table.dtOption_Color_Form_Color_G = Friend_Module_Color.dtColor_Output_Form_Color_G
        Friend_Module_Table.dtOption_Color_Form_Color_B = Friend_Module_Color.dtColor_Output_Form_Color_B
        ' No channel is checked or clamped on the way. Whatever A, R, G or B holds is copied as it
        ' stands, so any range rule has to be enforced where Friend_Module_Color is filled.
        Friend_Module_Table.dtOption_Color_Form_Color_A = Friend_Module_Color.dtColor_Output_Form_Color_A

        ' The Font group keeps the same seven fields and order as the Form group above it.
        Friend_Module_Table.dtOption_Color_Form_Font_No = Friend_Module_Color.dtColor_Output_Form_Font_No
        ' The Font group has its own No and Name, separate from the Form group's, and copying one
        ' group never reads or writes the other group's fields.
        Friend_Module_Table.dtOption_Color_Form_Font_Name = Friend_Module_Color.dtColor_Output_Form_Font_Name
        ' dtOption_Color_Form_Font is the Font set's counterpart of dtOption_Color_Form_Color,
        ' copied whole from the same place in the seven-field order.
        Friend_Module_Table.dtOption_Color_Form_Font = Friend_Module_Color.dtColor_Output_Form_Font
        Friend_Module_Table.dtOption_Color_Form_Font_R = Friend_Module_Color.dtColor_Output_Form_Font_R
        Friend_Module_Table.dtOption_Color_Form_Font_G = Friend_Module_Color.dtColor_Output_Form_Font_G
        Friend_Module_Table.dtOption_Color_Form_Font_B = Friend_Module_Color.dtColor_Output_Form_Font_B
        Friend_Module_Table.dtOption_Color_Form_Font_A = Friend_Module_Color.dtColor_Output_Form_Font_A

        ' Menu_Button and Shcat_Button each have a button set followed by a Font set.
        Friend_Module_Table.dtOption_Color_Menu_Button_No = Friend_Module_Color.dtColor_Output_Menu_Button_No
        ' The button set's color field is dtOption_Color_Menu_Button, with no Color suffix, unlike
        ' dtOption_Color_Form_Color above. A new line must use each field's name as it is declared
        ' rather than follow the Form group's pattern.
        Friend_Module_Table.dtOption_Color_Menu_Button_Name = Friend_Module_Color.dtColor_Output_Menu_Button_Name
        Friend_Module_Table.dtOption_Color_Menu_Button = Friend_Module_Color.dtColor_Output_Menu_Button
        Friend_Module_Table.dtOption_Color_Menu_Button_R = Friend_Module_Color.dtColor_Output_Menu_Button_R
        Friend_Module_Table.dtOption_Color_Menu_Button_G = Friend_Module_Color.dtColor_Output_Menu_Button_G
        Friend_Module_Table.dtOption_Color_Menu_Button_B = Friend_Module_Color.dtColor_Output_Menu_Button_B
        ' Each set ends with its A field. A table field left out of this procedure keeps whatever
        ' it held before the run, since nothing else here writes it, and that old value is what
        ' the save below stores.
        Friend_Module_Table.dtOption_Color_Menu_Button_A = Friend_Module_Color.dtColor_Output_Menu_Button_A

        ' This Font set carries Menu_Button_Font in both names, so it stays apart from the Form
        ' group's Form_Font fields even though its seven fields line up with them.
        Friend_Module_Table.dtOption_Color_Menu_Button_Font_No = Friend_Module_Color.dtColor_Output_Menu_Button_Font_No
        Friend_Module_Table.dtOption_Color_Menu_Button_Font_Name = Friend_Module_Color.dtColor_Output_Menu_Button_Font_Name
        Friend_Module_Table.dtOption_Color_Menu_Button_Font = Friend_Module_Color.dtColor_Output_Menu_Button_Font
        Friend_Module_Table.dtOption_Color_Menu_Button_Font_R = Friend_Module_Color.dtColor_Output_Menu_Button_Font_R
        Friend_Module_Table.dtOption_Color_Menu_Button_Font_G = Friend_Module_Color.dtColor_Output_Menu_Button_Font_G
        Friend_Module_Table.dtOption_Color_Menu_Button_Font_B = Friend_Module_Color.dtColor_Output_Menu_Button_Font_B
        Friend_Module_Table.dtOption_Color_Menu_Button_Font_A = Friend_Module_Color.dtColor_Output_Menu_Button_Font_A

        ' Shcat_Button repeats the Menu_Button layout field for field, with Shcat in place of Menu
        ' in both the source and target names.
        Friend_Module_Table.dtOption_Color_Shcat_Button_No = Friend_Module_Color.dtColor_Output_Shcat_Button_No
        Friend_Module_Table.dtOption_Color_Shcat_Button_Name = Friend_Module_Color.dtColor_Output_Shcat_Button_Name
        Friend_Module_Table.dtOption_Color_Shcat_Button = Friend_Module_Color.dtColor_Output_Shcat_Button
        Friend_Module_Table.dtOption_Color_Shcat_Button_R = Friend_Module_Color.dtColor_Output_Shcat_Button_R
        Friend_Module_Table.dtOption_Color_Shcat_Button_G = Friend_Module_Color.dtColor_Output_Shcat_Button_G
        Friend_Module_Table.dtOption_Color_Shcat_Button_B = Friend_Module_Color.dtColor_Output_Shcat_Button_B
        Friend_Module_Table.dtOption_Color_Shcat_Button_A = Friend_Module_Color.dtColor_Output_Shcat_Button_A

        Friend_Module_Table.dtOption_Color_Shcat_Button_Font_No = Friend_Module_Color.dtColor_Output_Shcat_Button_Font_No
        Friend_Module_Table.dtOption_Color_Shcat_Button_Font_Name = Friend_Module_Color.dtColor_Output_Shcat_Button_Font_Name
        Friend_Module_Table.dtOption_Color_Shcat_Button_Font = Friend_Module_Color.dtColor_Output_Shcat_Button_Font
        Friend_Module_Table.dtOption_Color_Shcat_Button_Font_R = Friend_Module_Color.dtColor_Output_Shcat_Button_Font_R
        Friend_Module_Table.dtOption_Color_Shcat_Button_Font_G = Friend_Module_Color.dtColor_Output_Shcat_Button_Font_G
        Friend_Module_Table.dtOption_Color_Shcat_Button_Font_B = Friend_Module_Color.dtColor_Output_Shcat_Button_Font_B
        ' This line closes the button sets. From the next group on, the element's own color is
        ' named Back instead of Button or Color.
        Friend_Module_Table.dtOption_Color_Shcat_Button_Font_A = Friend_Module_Color.dtColor_Output_Shcat_Button_Font_A

        ' From here the groups cover list entries: Folder, File, Delete, Hold and Select. Each has
        ' a Back set and a Font set with the same seven fields.
        Friend_Module_Table.dtOption_Color_Index_Folder_Back_No = Friend_Module_Color.dtColor_Output_Index_Folder_Back_No
        ' Every Index field keeps the same middle part in both modules, for example
        ' Index_Folder_Back. The names differ only in the prefix: dtOption_Color_ on the table
        ' side and dtColor_Output_ on the source side. Pairing two different middle parts would
        ' still compile if the types match, and it would quietly copy one element's value into
        ' another's field.
        Friend_Module_Table.dtOption_Color_Index_Folder_Back_Name = Friend_Module_Color.dtColor_Output_Index_Folder_Back_Name
        Friend_Module_Table.dtOption_Color_Index_Folder_Back = Friend_Module_Color.dtColor_Output_Index_Folder_Back
        Friend_Module_Table.dtOption_Color_Index_Folder_Back_R = Friend_Module_Color.dtColor_Output_Index_Folder_Back_R
        Friend_Module_Table.dtOption_Color_Index_Folder_Back_G = Friend_Module_Color.dtColor_Output_Index_Folder_Back_G
        Friend_Module_Table.dtOption_Color_Index_Folder_Back_B = Friend_Module_Color.dtColor_Output_Index_Folder_Back_B
        Friend_Module_Table.dtOption_Color_Index_Folder_Back_A = Friend_Module_Color.dtColor_Output_Index_Folder_Back_A

        ' Folder's Font set follows its Back set directly, the same Back-then-Font order that the
        ' File, Delete, Hold and Select groups use below.
        Friend_Module_Table.dtOption_Color_Index_Folder_Font_No = Friend_Module_Color.dtColor_Output_Index_Folder_Font_No
        Friend_Module_Table.dtOption_Color_Index_Folder_Font_Name = Friend_Module_Color.dtColor_Output_Index_Folder_Font_Name
        Friend_Module_Table.dtOption_Color_Index_Folder_Font = Friend_Module_Color.dtColor_Output_Index_Folder_Font
        Friend_Module_Table.dtOption_Color_Index_Folder_Font_R = Friend_Module_Color.dtColor_Output_Index_Folder_Font_R
        Friend_Module_Table.dtOption_Color_Index_Folder_Font_G = Friend_Module_Color.dtColor_Output_Index_Folder_Font_G
        Friend_Module_Table.dtOption_Color_Index_Folder_Font_B = Friend_Module_Color.dtColor_Output_Index_Folder_Font_B
        Friend_Module_Table.dtOption_Color_Index_Folder_Font_A = Friend_Module_Color.dtColor_Output_Index_Folder_Font_A

        ' Counting the sets: Form, Menu_Button and Shcat_Button give two each, six in all, and the
        ' five Index entries give two each, ten in all. Sixteen sets of seven fields make 112
        ' assignments, and a new element adds fourteen more if it has both a Back and a Font set.
        Friend_Module_Table.dtOption_Color_Index_File_Back_No = Friend_Module_Color.dtColor_Output_Index_File_Back_No
        Friend_Module_Table.dtOption_Color_Index_File_Back_Name = Friend_Module_Color.dtColor_Output_Index_File_Back_Name
        Friend_Module_Table.dtOption_Color_Index_File_Back = Friend_Module_Color.dtColor_Output_Index_File_Back
        Friend_Module_Table.dtOption_Color_Index_File_Back_R = Friend_Module_Color.dtColor_Output_Index_File_Back_R
        Friend_Module_Table.dtOption_Color_Index_File_Back_G = Friend_Module_Color.dtColor_Output_Index_File_Back_G
        Friend_Module_Table.dtOption_Color_Index_File_Back_B = Friend_Module_Color.dtColor_Output_Index_File_Back_B
        Friend_Module_Table.dtOption_Color_Index_File_Back_A = Friend_Module_Color.dtColor_Output_Index_File_Back_A

        Friend_Module_Table.dtOption_Color_Index_File_Font_No = Friend_Module_Color.dtColor_Output_Index_File_Font_No
        Friend_Module_Table.dtOption_Color_Index_File_Font_Name = Friend_Module_Color.dtColor_Output_Index_File_Font_Name
        Friend_Module_Table.dtOption_Color_Index_File_Font = Friend_Module_Color.dtColor_Output_Index_File_Font
        Friend_Module_Table.dtOption_Color_Index_File_Font_R = Friend_Module_Color.dtColor_Output_Index_File_Font_R
        Friend_Module_Table.dtOption_Color_Index_File_Font_G = Friend_Module_Color.dtColor_Output_Index_File_Font_G
        Friend_Module_Table.dtOption_Color_Index_File_Font_B = Friend_Module_Color.dtColor_Output_Index_File_Font_B
        Friend_Module_Table.dtOption_Color_Index_File_Font_A = Friend_Module_Color.dtColor_Output_Index_File_Font_A

        ' Delete is copied exactly like Folder and File, and nothing here treats it, Hold or
        ' Select as a special case or skips one under any condition.
        Friend_Module_Table.dtOption_Color_Index_Delete_Back_No = Friend_Module_Color.dtColor_Output_Index_Delete_Back_No
        Friend_Module_Table.dtOption_Color_Index_Delete_Back_Name = Friend_Module_Color.dtColor_Output_Index_Delete_Back_Name
        Friend_Module_Table.dtOption_Color_Index_Delete_Back = Friend_Module_Color.dtColor_Output_Index_Delete_Back
        Friend_Module_Table.dtOption_Color_Index_Delete_Back_R = Friend_Module_Color.dtColor_Output_Index_Delete_Back_R
        Friend_Module_Table.dtOption_Color_Index_Delete_Back_G = Friend_Module_Color.dtColor_Output_Index_Delete_Back_G
        Friend_Module_Table.dtOption_Color_Index_Delete_Back_B = Friend_Module_Color.dtColor_Output_Index_Delete_Back_B
        Friend_Module_Table.dtOption_Color_Index_Delete_Back_A = Friend_Module_Color.dtColor_Output_Index_Delete_Back_A

        Friend_Module_Table.dtOption_Color_Index_Delete_Font_No = Friend_Module_Color.dtColor_Output_Index_Delete_Font_No
        Friend_Module_Table.dtOption_Color_Index_Delete_Font_Name = Friend_Module_Color.dtColor_Output_Index_Delete_Font_Name
        Friend_Module_Table.dtOption_Color_Index_Delete_Font = Friend_Module_Color.dtColor_Output_Index_Delete_Font
        Friend_Module_Table.dtOption_Color_Index_Delete_Font_R = Friend_Module_Color.dtColor_Output_Index_Delete_Font_R
        Friend_Module_Table.dtOption_Color_Index_Delete_Font_G = Friend_Module_Color.dtColor_Output_Index_Delete_Font_G
        Friend_Module_Table.dtOption_Color_Index_Delete_Font_B = Friend_Module_Color.dtColor_Output_Index_Delete_Font_B
        Friend_Module_Table.dtOption_Color_Index_Delete_Font_A = Friend_Module_Color.dtColor_Output_Index_Delete_Font_A

        ' Hold follows Delete, but that order has no effect on what is saved, because each group's
        ' lines touch only that group's fields.
        Friend_Module_Table.dtOption_Color_Index_Hold_Back_No = Friend_Module_Color.dtColor_Output_Index_Hold_Back_No
        Friend_Module_Table.dtOption_Color_Index_Hold_Back_Name = Friend_Module_Color.dtColor_Output_Index_Hold_Back_Name
        Friend_Module_Table.dtOption_Color_Index_Hold_Back = Friend_Module_Color.dtColor_Output_Index_Hold_Back
        Friend_Module_Table.dtOption_Color_Index_Hold_Back_R = Friend_Module_Color.dtColor_Output_Index_Hold_Back_R
        Friend_Module_Table.dtOption_Color_Index_Hold_Back_G = Friend_Module_Color.dtColor_Output_Index_Hold_Back_G
        Friend_Module_Table.dtOption_Color_Index_Hold_Back_B = Friend_Module_Color.dtColor_Output_Index_Hold_Back_B
        Friend_Module_Table.dtOption_Color_Index_Hold_Back_A = Friend_Module_Color.dtColor_Output_Index_Hold_Back_A

        Friend_Module_Table.dtOption_Color_Index_Hold_Font_No = Friend_Module_Color.dtColor_Output_Index_Hold_Font_No
        Friend_Module_Table.dtOption_Color_Index_Hold_Font_Name = Friend_Module_Color.dtColor_Output_Index_Hold_Font_Name
        Friend_Module_Table.dtOption_Color_Index_Hold_Font = Friend_Module_Color.dtColor_Output_Index_Hold_Font
        Friend_Module_Table.dtOption_Color_Index_Hold_Font_R = Friend_Module_Color.dtColor_Output_Index_Hold_Font_R
        Friend_Module_Table.dtOption_Color_Index_Hold_Font_G = Friend_Module_Color.dtColor_Output_Index_Hold_Font_G
        Friend_Module_Table.dtOption_Color_Index_Hold_Font_B = Friend_Module_Color.dtColor_Output_Index_Hold_Font_B
        ' Hold_Font_A, like every A field here, is copied with no check, so an out-of-range value
        ' in the source reaches the table and the save unchanged.
        Friend_Module_Table.dtOption_Color_Index_Hold_Font_A = Friend_Module_Color.dtColor_Output_Index_Hold_Font_A

        Friend_Module_Table.dtOption_Color_Index_Select_Back_No = Friend_Module_Color.dtColor_Output_Index_Select_Back_No
        Friend_Module_Table.dtOption_Color_Index_Select_Back_Name = Friend_Module_Color.dtColor_Output_Index_Select_Back_Name
        Friend_Module_Table.dtOption_Color_Index_Select_Back = Friend_Module_Color.dtColor_Output_Index_Select_Back
        Friend_Module_Table.dtOption_Color_Index_Select_Back_R = Friend_Module_Color.dtColor_Output_Index_Select_Back_R
        Friend_Module_Table.dtOption_Color_Index_Select_Back_G = Friend_Module_Color.dtColor_Output_Index_Select_Back_G
        Friend_Module_Table.dtOption_Color_Index_Select_Back_B = Friend_Module_Color.dtColor_Output_Index_Select_Back_B
        ' Select's Back set ends here. Its Font set follows, and it is the last set this procedure
        ' copies.
        Friend_Module_Table.dtOption_Color_Index_Select_Back_A = Friend_Module_Color.dtColor_Output_Index_Select_Back_A

        Friend_Module_Table.dtOption_Color_Index_Select_Font_No = Friend_Module_Color.dtColor_Output_Index_Select_Font_No
        Friend_Module_Table.dtOption_Color_Index_Select_Font_Name = Friend_Module_Color.dtColor_Output_Index_Select_Font_Name
        Friend_Module_Table.dtOption_Color_Index_Select_Font = Friend_Module_Color.dtColor_Output_Index_Select_Font
        Friend_Module_Table.dtOption_Color_Index_Select_Font_R = Friend_Module_Color.dtColor_Output_Index_Select_Font_R
        Friend_Module_Table.dtOption_Color_Index_Select_Font_G = Friend_Module_Color.dtColor_Output_Index_Select_Font_G
        Friend_Module_Table.dtOption_Color_Index_Select_Font_B = Friend_Module_Color.dtColor_Output_Index_Select_Font_B
        ' This is the last field copied. By the time the log label is set and the save is called,
        ' all 112 table fields already hold the dialog's values, so the save sees one consistent
        ' set.
        Friend_Module_Table.dtOption_Color_Index_Select_Font_A = Friend_Module_Color.dtColor_Output_Index_Select_Font_A

        ' The label is set before the save is called, and it is the same fixed text on every run.
        Friend_Module_Table.dcLog_Data = "Menu_Form * Registry_Save Close"
        ' The save is called only after every group has been copied. Nothing here catches an error
        ' from it, so if it raises one, Me.Close below is not reached and the dialog stays open
        ' while the table fields already hold the new values.
        Call Friend_Module_Registry.Friend_Module_Registry_Sub_Registry_Save()

        ' Reached only after the save returns.
        Me.Close()

    End Sub

#End Region

#Region "「初期設定」メニュー"

    ''' <summary>
    ''' Forwards to Friend_Menu_初期設定_ButtonProc, in the same way that 反映 forwards to its own
    ''' procedure.
    ''' </summary>
    Private Sub Friend_Menu_初期設定_Button_Click(sender As Object, e As EventArgs) Handles Friend_Menu_初期設定_Button.Click
        ' The procedure name has no underscore before Proc, unlike Friend_Menu_反映_Button_Proc, so
        ' it must be written exactly as it stands. The handler passes it no arguments, and the
        ' event's sender and e go no further than this line.
        Call Friend_Menu_初期設定_ButtonProc()
    End Sub

#End Region

End Class
