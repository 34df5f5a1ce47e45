' Stand-in for the VB6 compatibility library's DirListBox (Microsoft.VisualBasic.Compatibility.VB6),
' which is not to be had here. A folder list that the user opens folder by folder: the folders from
' the root down to Path come first (Path itself is DirListIndex -1, its parent -2, ...), then Path's
' subfolders (DirListIndex 0, 1, ...). A double click opens the picked folder.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Class DirListBox
        Inherits System.Windows.Forms.ListBox

        Private strPath As String = ""
        Private Folders As New System.Collections.Generic.List(Of String)
        Private Above As Integer

        Public Property Path() As String
            Get
                Return strPath
            End Get
            Set(ByVal Value As String)
                Dim Folder As String = System.IO.Path.GetFullPath(Value.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                Folders.Clear()
                Items.Clear()
                Dim Parent As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Folder)
                Do While Parent IsNot Nothing
                    Folders.Insert(0, Parent.FullName)
                    Parent = Parent.Parent
                Loop
                Above = Folders.Count
                For Each Name As String In Folders
                    Items.Add(New String(" "c, 2 * (Items.Count)) & System.IO.Path.GetFileName(Name.TrimEnd("/"c)).PadLeft(1, "/"c))
                Next
                Dim Subs() As String = System.IO.Directory.GetDirectories(Folder)
                Array.Sort(Subs)
                For Each Name As String In Subs
                    Folders.Add(Name)
                    Items.Add(New String(" "c, 2 * Above) & System.IO.Path.GetFileName(Name))
                Next
                strPath = Value
                SelectedIndex = Above - 1
            End Set
        End Property

        Public ReadOnly Property DirList(ByVal Index As Integer) As String
            Get
                If Index = -1 Then Return strPath
                Return Folders(Above + Index)
            End Get
        End Property

        Public Property DirListIndex() As Integer
            Get
                Return SelectedIndex - Above
            End Get
            Set(ByVal Value As Integer)
                SelectedIndex = Above + Value
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
            If SelectedIndex >= 0 Then Path = DirList(DirListIndex)
            MyBase.OnDoubleClick(e)
        End Sub

    End Class

End Namespace
