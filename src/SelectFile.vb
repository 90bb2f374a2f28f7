''' <summary>
''' Modal file picker that shows the file system as a tree rooted at "\" and loads it lazily, one
''' folder each time a node is expanded. Folders list their subfolders first, then the files that
''' match the current pattern. A node's ImageIndex tells files from folders. Choosing a file node
''' stores its path in FileName and closes the form with DialogResult.OK. When the form is built
''' with a filter, menu items switch between that filter and all files, and each switch rebuilds the
''' tree.
''' </summary>
Public Class SelectFile
    ''' <summary>
    ''' These are indexes into ImageList1. icoFile also marks a node as a file, and both the select
    ''' and expand handlers check for it.
    ''' </summary>
    Private Const icoOpen As Integer = 0
    Private Const icoClose As Integer = 1
    Private Const icoFile As Integer = 2

    ''' <summary>
    ''' _filter is the pattern passed to GetFiles. _suppliedFilter keeps the constructor's value so
    ''' the Filter menu item can restore it after All is chosen.
    ''' </summary>
    Private _filter As String = ""
    Private _suppliedFilter As String = ""

    ''' <summary>
    ''' This stays empty unless a file is confirmed with Select, including after Cancel.
    ''' </summary>
    Private _FileName As String = ""

    Public Sub New(Optional ByVal filter As String = "")
        MyBase.New()

        ' The wait cursor stays until the end of the Load handler.
        Cursor.Current = Cursors.WaitCursor

        '
        ' Required for Windows Form Designer support
        '
        Me.InitializeComponent()

        _filter = filter
        _suppliedFilter = filter

        ' With no filter, the submenu is removed and Cancel is moved to the top-level menu, so no
        ' filter choice is offered. The "*" pattern matches every file.
        If _filter.Length <= 0 Then
            Me.MenuItemMenu.MenuItems.Remove(Me.MenuItemCancel)
            Me.mainMenu1.MenuItems.Remove(Me.MenuItemMenu)
            Me.mainMenu1.MenuItems.Add(Me.MenuItemCancel)

            _filter = "*"
        Else
            ' For example, the filter "*.wav" gives the menu text "Show *.wav".
            Me.MenuItemFilter.Text = "Show " & _suppliedFilter
        End If

    End Sub 'New


    Public ReadOnly Property FileName() As String
        Get
            Return _FileName
        End Get
    End Property


    Private Sub SelectFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Scale the ImageList to the screen DPI (relative to 96 DPI)
        Using gfx As Graphics = Me.CreateGraphics()
            ' For example, at 192 DPI the scale is 2, so 16x16 images become 32x32.
            Dim dpiScale As Single = gfx.DpiX / 96.0

            If dpiScale <> 1.0 Then
                Me.ImageList1.ImageSize = New Size(
                    CInt(Me.ImageList1.ImageSize.Width * dpiScale),
                    CInt(Me.ImageList1.ImageSize.Height * dpiScale)
                    )
            End If
        End Using

        ClearTreeView()
        Cursor.Current = Cursors.Default

    End Sub 'SelectFile_Load


    Private Sub ClearTreeView()

        Me.TreeView1.Nodes.Clear()

        Dim baseNode As New TreeNode

        Try
            baseNode.ImageIndex = icoClose
            baseNode.SelectedImageIndex = icoOpen
            baseNode.Text = "\"

            Me.TreeView1.Nodes.Add(baseNode)
            ' Expand raises BeforeExpand, which replaces this placeholder with the real contents,
            ' so the root is filled at once.
            baseNode.Nodes.Add("")   'Need at least one sub-node to get "+" sign.
            baseNode.Expand()

        Catch e As Exception
            MsgBox(e.ToString)
        End Try

    End Sub 'ClearTreeView


    Private Sub MenuItemSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSelect.Click
        If Not Me.TreeView1.SelectedNode Is Nothing AndAlso Me.TreeView1.SelectedNode.ImageIndex = icoFile Then
            ' The root text "\" plus the "\" separator doubles the leading slash. A file "a.txt"
            ' under the root has FullPath "\\a.txt", which becomes "\a.txt".
            _FileName = stripExtraSlash(Me.TreeView1.SelectedNode.FullPath)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("没有选择文件", "无法选择", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
    End Sub


    Private Sub MenuItemCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub 'MenuItemCancel_Click

    Private Sub TreeView1_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand

        Cursor.Current = Cursors.WaitCursor
        ' File nodes have no children to load.
        If e.Node.ImageIndex = icoFile Then
            Exit Sub
        End If

        Try
            ' This removes the placeholder or earlier contents, so every expansion reads the
            ' directory again.
            e.Node.Nodes.Clear()
            displayChildNodes(e.Node)
        Catch Ex As Exception
            MsgBox(Ex.ToString)
        End Try

        'change the icon for the node
        If e.Node.GetNodeCount(False) > 0 Then
            e.Node.ImageIndex = icoClose
            e.Node.SelectedImageIndex = icoOpen
        End If

        Cursor.Current = Cursors.Default

    End Sub 'TreeView1_BeforeExpand 

    Private Sub displayChildNodes(ByVal parentNode As TreeNode)

        Dim myNode As TreeNode

        Dim myDir As New IO.DirectoryInfo(stripExtraSlash(parentNode.FullPath))

        Try
            ' The folder and file listings are in separate Try blocks, so a failure listing
            ' folders still lets files be listed, and each failure is shown in a message box.
            For Each subDir As IO.DirectoryInfo In myDir.GetDirectories
                myNode = New TreeNode
                myNode.Text = subDir.Name
                myNode.ImageIndex = icoClose
                myNode.SelectedImageIndex = icoOpen
                parentNode.Nodes.Add(myNode)

                ' Every subfolder gets the placeholder, so empty folders show "+" until they are
                ' expanded.
                myNode.Nodes.Add("")   'Need at least one sub-node to get "+" sign.
            Next 'subDir 
        Catch e As Exception
            MsgBox(e.ToString)
        End Try
        Try
            For Each file As IO.FileInfo In myDir.GetFiles(_filter)
                myNode = New TreeNode
                myNode.Text = file.Name
                myNode.ImageIndex = icoFile
                myNode.SelectedImageIndex = icoFile
                parentNode.Nodes.Add(myNode)
            Next 'file 
        Catch e As Exception
            MsgBox(e.ToString)
        End Try

    End Sub 'displayChildNodes 

    Public Function stripExtraSlash(ByVal str As String) As String
        'simply because we're putting the slash at the front of all strings in this class
        If str.Length > 1 And Mid(str, 1, 1) = "\" Then
            stripExtraSlash = Mid(str, 2, str.Length - 1)
        Else
            stripExtraSlash = str
        End If
    End Function

    Private Sub MenuItemAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemAll.Click
        ' Rebuilding from the root collapses everything that was expanded before.
        _filter = "*"
        ClearTreeView()
    End Sub 'MenuItemAll_Click


    Private Sub MenuItemFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemFilter.Click
        _filter = _suppliedFilter
        ClearTreeView()
    End Sub 'MenuItemFilter_Click

End Class
