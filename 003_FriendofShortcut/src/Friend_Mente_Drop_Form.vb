''' <summary>
''' A topmost window takes files and folders dropped on its large button, records each path with a
''' folder or file mode in shared module tables, and then builds new index entries from them. Load
''' reads the call position and free entry count from the shared table, resets the drop table and
''' counters, and starts a 60-second timer. A drop stops that timer, fills the path table and
''' re-arms the timer at 500 ms. The tick is reached either way, builds entries only when paths were
''' recorded, then closes the window. A click closes it at once without building.
''' </summary>
Public Class Friend_Mente_Drop_Form

    Private ptPonit_Start As Point
    Private ptPonit_Mouse As Point
    Private ptPonit_Top As Integer
    Private ptPonit_Left As Integer

    Private Sub Friend_DragDrop_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True

        Me.BackColor = Friend_Module_Table.dtOption_Color_Form_Color
        Me.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font
        Me.Friend_Drop_Title_Button.BackColor = Friend_Module_Table.dtOption_Color_Form_Color
        Me.Friend_Drop_Title_Button.ForeColor = Friend_Module_Table.dtOption_Color_Form_Font

        Me.Top = Friend_Module_Table.dtDrop_Form_Call_Top
        Me.Left = Friend_Module_Table.dtDrop_Form_Call_Left

        ptPonit_Start = New Point(Me.Left, Me.Top)
        ptPonit_Mouse = New Point(ptPonit_Start.X + Friend_DragDrop_Button.Left + 150, ptPonit_Start.Y + Friend_DragDrop_Button.Top + 70)
        ' Every slot up to the table maximum is reset to the initial record, so nothing left from
        ' an earlier drop carries into this one. The shared index field serves as the loop counter
        ' and is set back to zero below.
        For Friend_Module_Table.dtDrop_Form_Index_Entry = 1 To Friend_Module_Table.dtDrop_Form_Max_Entry
            Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Form_Index_Entry - 1) = Friend_Module_Table.dtIndex_Init
        Next Friend_Module_Table.dtDrop_Form_Index_Entry
        ' "N" is the starting status; the drop handler changes it to "O" when it reaches the entry
        ' limit.
        Friend_Module_Table.dtDrop_Form_Status = "N"
        Friend_Module_Table.dtDrop_Form_Index_Entry = 0
        Friend_Module_Table.dtDrop_Form_Meke_Entry = 0
        Friend_Module_Table.dtDrop_Index_Use_Entry = 0

        Friend_Drop_Title_Button.Text = "＜ドロップボックス＞"
        Friend_DragDrop_Button.Text = "ファイルやフォルダをドロップ" & vbCrLf & _
                                      "(約６０秒内にドロップ)" & vbCrLf & _
                                      "(メニューを閉じる場合はクリック)" & vbCrLf & vbCrLf & _
                                      "ドロップ可能エントリ : " & CStr(Friend_Module_Table.dtDrop_Form_Call_Entry)

        ' 60000 ms matches the sixty seconds shown on the button. If nothing is dropped, the tick
        ' finds zero used entries and only closes the form.
        Friend_Drop_Timer.Interval = 60000
        Friend_Drop_Timer.Enabled = True

    End Sub

    Private Sub Friend_DragDrop_Button_DragEnter(sender As Object, e As DragEventArgs) Handles Friend_DragDrop_Button.DragEnter
        ' Only file-drop data gets the Copy effect. Anything else keeps the default None effect,
        ' so the drop is refused and DragDrop is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Public Sub Friend_DragDrop_Button_DragDrop(sender As Object, e As DragEventArgs) Handles Friend_DragDrop_Button.DragDrop
        Dim Sub_ArgX As String

        ' The timeout is stopped first so it cannot close the form while paths are being recorded.
        Friend_Drop_Timer.Stop()
        Friend_Drop_Timer.Enabled = False

        Friend_Module_Table.dtDrop_Index_Proc_Mode = "F"
        Friend_Module_Table.dtDrop_Index_Status = "N"
        ' The count restarts at zero, so each drop fills dtDrop_Path from slot 0.
        Friend_Module_Table.dtDrop_Index_Use_Entry = 0

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            For Each Sub_ArgX In CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' A path that is neither an existing folder nor an existing file takes no slot.
                ' For example, dropping a folder and then a file gives slot 0 mode "P", slot 1
                ' mode "F" and a count of 2.
                If IO.Directory.Exists(Sub_ArgX) Then
                    Friend_Module_Table.dtDrop_Index_Use_Entry = Friend_Module_Table.dtDrop_Index_Use_Entry + 1
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Mode = "P"
                    Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Path = Sub_ArgX
                Else
                    If IO.File.Exists(Sub_ArgX) Then
                        Friend_Module_Table.dtDrop_Index_Use_Entry = Friend_Module_Table.dtDrop_Index_Use_Entry + 1
                        Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Mode = "F"
                        Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Use_Entry - 1).Path = Sub_ArgX
                    End If
                End If
                ' The limit is checked after every path, so the loop stops as soon as the count
                ' reaches the caller's free count or the table size, whichever is less. Status "O"
                ' marks that any remaining paths were ignored.
                If Friend_Module_Table.dtDrop_Index_Use_Entry >= Math.Min(Friend_Module_Table.dtDrop_Form_Call_Entry, Friend_Module_Table.dtDrop_Form_Max_Entry) Then
                    Friend_Module_Table.dtDrop_Form_Status = "O"
                    Exit For
                End If
            Next Sub_ArgX
            e.Effect = DragDropEffects.Copy
        End If

        Friend_Module_Table.dtDrop_Form_Meke_Entry = Friend_Module_Table.dtDrop_Form_Index_Entry
        ' The short 500 ms interval leaves the building of entries to the tick, after this drop
        ' event has returned.
        Friend_Drop_Timer.Interval = 500
        Friend_Drop_Timer.Enabled = True

    End Sub

    Private Sub Friend_Drop_Timer_Tick(sender As Object, e As EventArgs) Handles Friend_Drop_Timer.Tick
        ' Stopping and disposing the timer first makes this handler run only once.
        Friend_Drop_Timer.Stop()
        Friend_Drop_Timer.Enabled = False
        Friend_Drop_Timer.Dispose()
        If Friend_Module_Table.dtDrop_Index_Use_Entry > 0 Then
            Friend_Module_Param.Friend_Module_Master_Index_Height_Size_Make()
            For Friend_Module_Table.dtDrop_Index_Entry = 1 To Friend_Module_Table.dtDrop_Index_Use_Entry
                Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1).Path = Friend_Module_Table.dtDrop_Path(Friend_Module_Table.dtDrop_Index_Entry - 1).Path
                ' Each path is copied into its dtIndex_Drop slot and handed to the builders
                ' through the single dtIndex_Param field. The slot is written back afterwards, so
                ' the order of copy in, build, copy out must stay.
                Friend_Module_Table.dtIndex_Param = Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1)

                Friend_Module_Drop.Friend_Module_New_Index_Make()
                Friend_Module_Drop.Friend_Module_New_Index_Button_Make()

                Friend_Module_Table.dtIndex_Drop(Friend_Module_Table.dtDrop_Index_Entry - 1) = Friend_Module_Table.dtIndex_Param
            Next Friend_Module_Table.dtDrop_Index_Entry
            Friend_Module_Table.dtDrop_Form_Meke_Entry = Friend_Module_Table.dtDrop_Index_Use_Entry
        End If
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Friend_DragDrop_Button_Click(sender As Object, e As EventArgs) Handles Friend_DragDrop_Button.Click
        ' A click stops the timeout and closes the form, and no entries are built.
        Friend_Drop_Timer.Stop()
        Friend_Drop_Timer.Enabled = False
        Friend_Drop_Timer.Dispose()
        Me.Close()
        MyBase.Dispose()
    End Sub

End Class
