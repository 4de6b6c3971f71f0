' Prepares and prunes the dated backup folders under dcProgram_BackUp_File_Dir.
' Friend_Module_File_BackUp_Directory_Check makes sure the root and today's yyyyMMdd subfolder
' exist, and leaves that subfolder's path in dcProgram_BackUp_Dir_Date.
' Friend_Module_File_BackUp_DIR_Delete sends old subfolders to the Recycle Bin and reports failure
' through dtFile_IO_Status and dtFile_IO_Error.
Imports System.Data.SqlTypes
Imports System.IO

Module Friend_Module_File_Process
    Public Sub Friend_Module_File_BackUp_Directory_Check()
        '****************************************************************************************************************
        '*      Module : Friend_Module_File_BackUp_Directory_Check
        '****************************************************************************************************************
        Dim dtNow_Date As Date = DateTime.Now
        Dim dtNow_Date_String As String
        '   BackUp Directory Check
        If Not System.IO.Directory.Exists(dcProgram_BackUp_File_Dir) Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_BackUp_File_Dir)
        End If
        '   BackUp Date+Time Directory Check
        dtNow_Date_String = dtNow_Date.ToString("yyyyMMdd")
        ' The name holds only the date, so repeated calls on the same day reuse the same folder.
        dcProgram_BackUp_Dir_Date = dcProgram_BackUp_File_Dir & "\" & dtNow_Date_String
        If Not System.IO.Directory.Exists(dcProgram_BackUp_Dir_Date) Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_BackUp_Dir_Date)
        End If
    End Sub
    Public Sub Friend_Module_File_BackUp_DIR_Delete()
        '****************************************************************************************************************
        '*      Module : Friend_Module_File_BackUp_DIR_Delete
        '****************************************************************************************************************
        Dim dtTarget_Date As Date
        Dim dtToday_Date As Date = Today()
        Dim dtDiff_Date As TimeSpan
        ' Status starts at N and becomes E only if the scan or a deletion throws.
        dtFile_IO_Status = "N"c

        If Not System.IO.Directory.Exists(dcProgram_BackUp_File_Dir) Then
            My.Computer.FileSystem.CreateDirectory(dcProgram_BackUp_File_Dir)
        End If
        '*  For each directory in the target directory
        Try
            For Each Directories As String In My.Computer.FileSystem.GetDirectories(dcProgram_BackUp_File_Dir, FileIO.SearchOption.SearchTopLevelOnly, "*")
                dtTarget_Date = File.GetCreationTime(Directories)
                ' Today() is midnight, so age is measured from the start of today. A folder
                ' created 8 days ago at 10:00 is 7 days 14 hours old, gives Days 7, and is kept;
                ' one created 9 days ago at 10:00 gives Days 8 and is deleted.
                dtDiff_Date = dtToday_Date - dtTarget_Date
                '   7 Days of BackUp are kept.
                If dtDiff_Date.Days > 7 Then
                    ' This overwrites the shared path that the directory check sets, leaving it
                    ' pointing at the folder being deleted.
                    dcProgram_BackUp_Dir_Date = Directories
                    ' The folder goes to the Recycle Bin; error dialogs may appear, and cancelling
                    ' one throws.
                    My.Computer.FileSystem.DeleteDirectory(dcProgram_BackUp_Dir_Date, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
                End If
            Next
        Catch ex As Exception
            dtFile_IO_Status = "E"c
            dtFile_IO_Error = "BackUp Delete " & ex.Message
        End Try
    End Sub
End Module
