' Replacement for the author's folder tree control (OzDirTV): the folders of the file system,
' loaded as nodes expand, from OzSelectedDrive (this machine's root) down.
Namespace OzDirTV

    Public Class OzDirectoryChangedEventArgs
        Inherits EventArgs
        Public Property SelectedDirectory As String
        Public Property DirectoryLink As Boolean
        Public Property LinkDirectory As String
    End Class

    Public Class OzDirTreeView
        Inherits TreeView

        Public Event OzDirectoryChanged(sender As Object, e As OzDirectoryChangedEventArgs)
        Public Property OzEnableHover As Boolean
        Public Property OzEnableThumb As Boolean
        Public Property OzEnableZip As Boolean
        Private _Drive As String = ""

        ''' <summary>The drive letter of the root; every drive is this machine's root.</summary>
        Public Property OzSelectedDrive As String
            Get
                Return _Drive
            End Get
            Set(value As String)
                _Drive = value
                Nodes.Clear()
                If String.IsNullOrEmpty(value) Then Return
                Dim root = Path.GetPathRoot(Environment.CurrentDirectory)
                Nodes.Add(NewNode(root, root))
            End Set
        End Property

        ''' <summary>The selected folder; setting it expands the tree down to it.</summary>
        Public Property OzSelectedDirectory As String
            Get
                Return If(SelectedNode Is Nothing, Nothing, CStr(SelectedNode.Tag))
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) OrElse Nodes.Count = 0 Then Return
                Dim full = Path.GetFullPath(value).TrimEnd(Path.DirectorySeparatorChar)
                Dim node = Nodes(0)
                Do
                    Dim nxt As TreeNode = Nothing
                    node.Expand()
                    For Each n As TreeNode In node.Nodes
                        Dim p = CStr(n.Tag)
                        If full = p OrElse full.StartsWith(p & Path.DirectorySeparatorChar) Then nxt = n
                    Next
                    If nxt Is Nothing Then Exit Do
                    node = nxt
                Loop
                SelectedNode = node
            End Set
        End Property

        Private Shared Function NewNode(text As String, dir As String) As TreeNode
            Dim n As New TreeNode(text) With {.Tag = dir}
            n.Nodes.Add("")
            Return n
        End Function

        Protected Overrides Sub OnBeforeExpand(e As TreeViewCancelEventArgs)
            If e.Node.Nodes.Count = 1 AndAlso e.Node.Nodes(0).Tag Is Nothing Then
                e.Node.Nodes.Clear()
                Try
                    For Each d In Directory.GetDirectories(CStr(e.Node.Tag)).OrderBy(Function(x) x)
                        e.Node.Nodes.Add(NewNode(Path.GetFileName(d), d))
                    Next
                Catch ex As UnauthorizedAccessException
                End Try
            End If
            MyBase.OnBeforeExpand(e)
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            RaiseEvent OzDirectoryChanged(Me, New OzDirectoryChangedEventArgs With {.SelectedDirectory = CStr(e.Node.Tag)})
        End Sub
    End Class

End Namespace
