' Stand-in for the VB6 compatibility library's DriveListBox, DirListBox and FileListBox, which are
' not to be had here. Only the members that Friend_Menu_Exe_Icon_Form uses; the lists show this
' machine's real drives, folders and files.

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>Drop-down list of the drives. Drive is the selected drive's root.</summary>
    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            For Each d As IO.DriveInfo In IO.DriveInfo.GetDrives()
                If d.IsReady Then Items.Add(d.Name)
            Next
            SelectedItem = System.IO.Path.GetPathRoot(Environment.CurrentDirectory)
        End Sub

        Public Property Drive As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(value As String)
                SelectedItem = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Folder list: the folders from the root down to Path, then Path's subfolders. DirList(-1) is
    ''' Path, -2 its parent and so on; 0 up are the subfolders. A double click opens a folder.
    ''' </summary>
    Public Class DirListBox
        Inherits ListBox

        Private _Path As String
        Private ReadOnly _Dirs As New List(Of String)
        Private _Top As Integer                     ' 上位フォルダ数（Path を含む）

        Public Sub New()
            Path = Environment.CurrentDirectory
        End Sub

        Public Property Path As String
            Get
                Return _Path
            End Get
            Set(value As String)
                _Path = System.IO.Path.GetFullPath(value)
                _Dirs.Clear()
                Dim d As IO.DirectoryInfo = New IO.DirectoryInfo(_Path)
                Do While d IsNot Nothing
                    _Dirs.Insert(0, d.FullName)
                    d = d.Parent
                Loop
                _Top = _Dirs.Count
                Dim subDirs As String() = IO.Directory.GetDirectories(_Path)
                Array.Sort(subDirs, StringComparer.OrdinalIgnoreCase)
                _Dirs.AddRange(subDirs)
                BeginUpdate()
                Items.Clear()
                For i As Integer = 0 To _Dirs.Count - 1
                    Dim name As String = System.IO.Path.GetFileName(_Dirs(i))
                    If name = "" Then name = _Dirs(i)
                    Items.Add(New String(" "c, Math.Min(i, _Top) * 2) & name)
                Next
                EndUpdate()
                SelectedIndex = _Top - 1
            End Set
        End Property

        Public ReadOnly Property DirList(index As Integer) As String
            Get
                Return _Dirs(index + _Top)
            End Get
        End Property

        Public Property DirListIndex As Integer
            Get
                If SelectedIndex < 0 Then Return -1
                Return SelectedIndex - _Top
            End Get
            Set(value As Integer)
                SelectedIndex = value + _Top
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If SelectedIndex >= 0 Then Path = DirList(DirListIndex)
        End Sub

    End Class

    ''' <summary>Files of Path that match Pattern ("*.exe;*.lnk"). FileName is the selected one.</summary>
    Public Class FileListBox
        Inherits ListBox

        Private _Path As String = Environment.CurrentDirectory
        Private _Pattern As String = "*.*"

        Public Sub New()
            Fill()
        End Sub

        Public Property Path As String
            Get
                Return _Path
            End Get
            Set(value As String)
                If value = _Path Then Return
                _Path = value
                Fill()
            End Set
        End Property

        Public Property Pattern As String
            Get
                Return _Pattern
            End Get
            Set(value As String)
                If value = _Pattern Then Return
                _Pattern = value
                Fill()
            End Set
        End Property

        Public ReadOnly Property FileName As String
            Get
                If SelectedIndex < 0 Then Return ""
                Return CStr(SelectedItem)
            End Get
        End Property

        Private Sub Fill()
            Dim names As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each p As String In _Pattern.Split(";"c)
                For Each f As String In IO.Directory.GetFiles(_Path, p.Trim())
                    names.Add(System.IO.Path.GetFileName(f))
                Next
            Next
            BeginUpdate()
            Items.Clear()
            For Each n As String In names
                Items.Add(n)
            Next
            EndUpdate()
        End Sub

    End Class

End Namespace
