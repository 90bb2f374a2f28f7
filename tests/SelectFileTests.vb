Imports System.IO

Public Class SelectFileTests
    Implements IDisposable

    ''' <summary>
    ''' A unique folder under the temp path keeps runs apart; the constructor fills it with one .WAV
    ''' file, one text file and a subfolder, and Dispose deletes it all.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath, "reremind-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        File.WriteAllText(Path.Combine(folder, "ring.WAV"), "")
        File.WriteAllText(Path.Combine(folder, "note.txt"), "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Expands the chooser's tree from "\" down to the test folder.</summary>
    Private Function OpenFolder(ByVal chooser As SelectFile) As TreeNode
        Dim node As TreeNode = chooser.TreeView1.Nodes(0)
        Assert.Equal("\", node.Text)
        ' The temp path uses "/" separators, so each non-empty segment becomes one tree level
        ' under the "\" root; the leading slash yields an empty segment, which is skipped.
        For Each part In folder.Split("/"c).Where(Function(p) p <> "")
            node = Expand(node, part)
        Next
        Return node
    End Function

    <Fact>
    Public Sub ChoosingTheSoundFile()
        ClearSettings()
        Using window = OpenForm1()
            Dim listed As String() = Nothing, listedAll As String() = Nothing, listedAgain As String() = Nothing
            Dim captions = Drive(Of SelectFile)(
                Sub() window.ButtonChooseSound.PerformClick(),
                Sub(chooser)
                    Dim node = OpenFolder(chooser)
                    listed = Names(node)
                    ' Neither Select click before the file is chosen closes the chooser; each one
                    ' adds one caption to the pair checked below, and the chooser stays visible.
                    chooser.MenuItemSelect.PerformClick()
                    chooser.TreeView1.SelectedNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "sub")
                    chooser.MenuItemSelect.PerformClick()
                    Assert.True(chooser.Visible)
                    ' Switching to all files rebuilds the tree, so the folder is opened again and
                    ' note.txt now appears; Filter then restores the first listing.
                    chooser.MenuItemAll.PerformClick()
                    listedAll = Names(OpenFolder(chooser))
                    chooser.MenuItemFilter.PerformClick()
                    node = OpenFolder(chooser)
                    listedAgain = Names(node)
                    chooser.TreeView1.SelectedNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "ring.WAV")
                    chooser.MenuItemSelect.PerformClick()
                End Sub)
            Assert.Equal({"无法选择", "无法选择"}, captions)
            Assert.Equal({"ring.WAV", "sub"}, listed)
            Assert.Equal({"note.txt", "ring.WAV", "sub"}, listedAll)
            Assert.Equal(listed, listedAgain)
            ' The chosen path is built with "\" separators, so the expected text swaps every "/"
            ' in the folder path.
            Assert.Equal(folder.Replace("/", "\") & "\ring.WAV", window.TextBoxSound.Text)

            ' Cancel must leave the previously chosen path untouched.
            Drive(Of SelectFile)(Sub() window.ButtonChooseSound.PerformClick(),
                                 Sub(chooser) chooser.MenuItemCancel.PerformClick())
            Assert.Equal(folder.Replace("/", "\") & "\ring.WAV", window.TextBoxSound.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutFilterListsEveryFileAndPutsCancelOnTop()
        ' Built directly rather than from Form1, the chooser lists every file and shows its two
        ' menu items in the order checked below.
        Using chooser As New SelectFile()
            chooser.Show()
            Assert.Equal({"选择", "取消"}, chooser.Menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
            Assert.Equal({"note.txt", "ring.WAV", "sub"}, Names(OpenFolder(chooser)))
        End Using
    End Sub

End Class
