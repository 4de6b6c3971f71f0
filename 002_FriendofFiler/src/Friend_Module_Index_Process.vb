''' <summary>
''' Splits the folder list into pages. Every page is reset, then the folders from Data_Start to
''' Data_Ended get stacked Top values and are grouped page by page. A page closes when it holds
''' dtPage_Folder_Max_Entry folders or when the next folder would reach dcWindows_Max_Height, and
''' dtPage_Last_Entry ends as the last page used.
''' </summary>
Module Friend_Module_Index_Process
    Public Sub Friend_Module_Index_Page()
        'INDEXの初期化'PAGEの初期化
        dtPage_Proc_Entry = 0
        dtFolder_Index_Top = dtFolder_Folder_Top + dtFolder_Folder_Height

        ' Each page starts empty with status "N", placed at dtFolder_Folder_Top plus
        ' dtFolder_Folder_Height.
        For dtPage_Proc_Entry = 1 To dtPage_Max_Entry
            dtPage(dtPage_Proc_Entry - 1).Entry = dtPage_Proc_Entry
            dtPage(dtPage_Proc_Entry - 1).Status = "N"
            dtPage(dtPage_Proc_Entry - 1).Top = dtFolder_Index_Top
            dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry = 0
            dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry = 0
            dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry = 0
        Next dtPage_Proc_Entry

        ' INDEXの初期Topを取得
        dtFolder_Index_Top = dtFolder_Folder_Top + dtFolder_Folder_Height

        ' データーのカウント
        dtFolder_Proc_Entry = dtFolder_Data_Start_Entry
        dtFolder_Last_Entry = dtFolder_Data_Ended_Entry

        dtPage_Last_Entry = 0
        If (dtFolder_Data_Ended_Entry > 0) Then

            For dtPage_Proc_Entry = 1 To dtPage_Max_Entry
                dtPage_Next_Top = dtPage(dtPage_Proc_Entry - 1).Top
                For dtFolder_Entry = dtFolder_Proc_Entry To dtFolder_Last_Entry
                    If dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry < dtPage_Folder_Max_Entry Then
                        dtFolder_Data_Dmy(dtFolder_Entry - 1).Top = dtPage_Next_Top
                        dtPage_Next_Top = dtPage_Next_Top + dtFolder_Data_Dmy(dtFolder_Entry - 1).Height
                        If dtPage(dtPage_Proc_Entry - 1).Status = "N" Then
                            dtPage_Last_Entry = dtPage_Proc_Entry
                            dtPage(dtPage_Proc_Entry - 1).Status = "A"
                            dtPage(dtPage_Proc_Entry - 1).Folder_Start_Entry = dtFolder_Entry
                            dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry = dtFolder_Entry
                            dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry = 1
                        Else
                            dtPage(dtPage_Proc_Entry - 1).Folder_Ended_Entry = dtFolder_Entry
                            dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry = dtPage(dtPage_Proc_Entry - 1).Folder_Stock_Entry + 1
                        End If
                    Else
                        ' On a full page the current folder is not placed, so the next page starts
                        ' with it.
                        dtFolder_Proc_Entry = dtFolder_Entry
                        Exit For
                    End If
                    ' This looks ahead to the next folder, because slot dtFolder_Entry holds entry
                    ' n+1. For example, with a max height of 500, a top of 100 and 150-high
                    ' folders, folder 1 ends at 250 and folder 2 at 400, and 400+150 reaches 500,
                    ' so folder 3 opens the next page.
                    If dcWindows_Max_Height <= dtFolder_Data_Dmy(dtFolder_Entry).Height + dtPage_Next_Top Then
                        dtFolder_Proc_Entry = dtFolder_Entry + 1
                        Exit For
                    End If
                Next dtFolder_Entry
                ' A loop that runs past the last folder means all folders are placed; otherwise
                ' the next page resumes at dtFolder_Proc_Entry.
                If dtFolder_Entry > dtFolder_Last_Entry Then
                    Exit For
                Else
                    dtPage_Last_Entry = dtPage_Proc_Entry
                End If

            Next dtPage_Proc_Entry
        End If

    End Sub

End Module
