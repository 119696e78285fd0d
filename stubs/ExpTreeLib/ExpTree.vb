' Stand-in for ExpTreeLib.ExpTree, the shell folder tree control: a TreeView of the folders under
' RootItem, read through System.IO, with only the members that PELRITO calls.
Public Class ExpTree
    Inherits TreeView

    Public Enum StartDir
        Desktop
        MyDocuments
    End Enum

    ''' <summary>
    ''' Raised whenever a folder is selected, also when RootItem is set or the tree is refreshed.
    ''' </summary>
    Public Event ExpTreeNodeSelected(ByVal SelPath As String, ByVal Item As CShItem)

    Private _root As CShItem
    Private _startDir As StartDir
    Private _selecting As Boolean

    Public Property StartUpDirectory() As StartDir
        Get
            Return _startDir
        End Get
        Set(ByVal value As StartDir)
            _startDir = value
        End Set
    End Property

    Public Property RootItem() As CShItem
        Get
            Return _root
        End Get
        Set(ByVal value As CShItem)
            _root = value
            RefreshTree(Nothing)
        End Set
    End Property

    Public ReadOnly Property SelectedItem() As CShItem
        Get
            If SelectedNode Is Nothing Then Return Nothing
            Return CType(SelectedNode.Tag, CShItem)
        End Get
    End Property

    ''' <summary>
    ''' Reads the tree again from root, or from RootItem when root is Nothing, keeping the selected
    ''' folder when it still exists.
    ''' </summary>
    Public Sub RefreshTree(ByVal root As CShItem)
        If root IsNot Nothing Then _root = root
        Dim sSelected As String = Nothing
        If SelectedItem IsNot Nothing Then sSelected = SelectedItem.Path
        BeginUpdate()
        Nodes.Clear()
        Dim rootNode As TreeNode = MakeNode(_root)
        Nodes.Add(rootNode)
        rootNode.Expand()
        EndUpdate()
        Dim found As TreeNode = Nothing
        If sSelected IsNot Nothing AndAlso Directory.Exists(sSelected) Then found = FindNode(rootNode, sSelected)
        If found Is Nothing Then found = rootNode
        SelectNode(found)
    End Sub

    ''' <summary>
    ''' Expands and selects the node of a folder below the root.
    ''' </summary>
    Public Sub ExpandANode(ByVal item As CShItem)
        Dim node As TreeNode = FindNode(Nodes(0), item.Path)
        If node Is Nothing Then Return
        node.Expand()
        SelectNode(node)
    End Sub

    ''' <summary>
    ''' Selects a node and raises ExpTreeNodeSelected once, whether or not the control has a handle
    ''' yet, which decides whether TreeView raises AfterSelect itself.
    ''' </summary>
    Private Sub SelectNode(ByVal node As TreeNode)
        _selecting = True
        SelectedNode = node
        _selecting = False
        RaiseEvent ExpTreeNodeSelected(SelectedItem.Path, SelectedItem)
    End Sub

    Private Function FindNode(ByVal node As TreeNode, ByVal sPath As String) As TreeNode
        Dim item As CShItem = CType(node.Tag, CShItem)
        If String.Equals(item.Path, sPath, StringComparison.OrdinalIgnoreCase) Then Return node
        If Not sPath.StartsWith(item.Path.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then Return Nothing
        LoadChildren(node)
        For Each child As TreeNode In node.Nodes
            Dim found As TreeNode = FindNode(child, sPath)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Function MakeNode(ByVal item As CShItem) As TreeNode
        Dim node As New TreeNode(item.DisplayName)
        node.Tag = item
        ' An empty placeholder child shows the expand sign until the folder is read.
        If Directory.GetDirectories(item.Path).Length > 0 Then node.Nodes.Add(New TreeNode())
        Return node
    End Function

    Private Sub LoadChildren(ByVal node As TreeNode)
        If node.Nodes.Count <> 1 OrElse node.Nodes(0).Tag IsNot Nothing Then Return
        node.Nodes.Clear()
        Dim dirs As ArrayList = CType(node.Tag, CShItem).GetDirectories(True)
        dirs.Sort()
        For Each item As CShItem In dirs
            node.Nodes.Add(MakeNode(item))
        Next
    End Sub

    Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
        LoadChildren(e.Node)
        MyBase.OnBeforeExpand(e)
    End Sub

    Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
        MyBase.OnAfterSelect(e)
        If Not _selecting AndAlso e.Node IsNot Nothing Then RaiseEvent ExpTreeNodeSelected(SelectedItem.Path, SelectedItem)
    End Sub
End Class
