''' <summary>
''' Checks three things on a window from OpenMain: the folder tree fills a folder only when it is
''' expanded and opens a selected file in a tab, the custom strips and tab headers draw their
''' configured colours, and the line-number gutter widens as lines are added. Snap renders a control
''' with DrawToBitmap, and Near compares one sampled pixel against the expected colour with a
''' tolerance. Each test disposes the window in Finally, and the tree test also deletes its
''' temporary folder there.
''' </summary>
Public Class CustiTests
    Private Shared Function Child(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
        Return nodes.Cast(Of TreeNode)().First(Function(n) n.Text = text)
    End Function

    <Fact>
    Public Sub CaxerOpensAFolderOnItsContentsAndAFileInATab()
        ' A GUID in "N" format (32 hex digits, no hyphens) gives each run its own folder.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "caxer" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        File.WriteAllText(Path.Combine(dir, "a.txt"), "from the tree")
        Dim m = OpenMain()
        Try
            Dim tree As TreeView = GetPrivate(m, "CaxView")
            Dim root As String = Path.GetPathRoot(dir)
            ' Takes the first top-level node whose text is a prefix of the temp path's root.
            Dim node As TreeNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) root.StartsWith(n.Text))
            ' Walks the path below the root one name at a time, expanding each node before looking
            ' up its child.
            For Each name As String In dir.Substring(root.Length).Split(Path.DirectorySeparatorChar)
                node.Expand()
                node = Child(node.Nodes, name)
            Next
            ' Unopened, the folder holds only the placeholder; opened, its folders come before its files.
            Assert.Equal({""}, node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            node.Expand()
            Assert.Equal({"sub", "a.txt"}, node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal("", Child(node.Nodes, "sub").Nodes(0).Text)
            ' Setting SelectedNode alone opens the file; no click is simulated.
            tree.SelectedNode = Child(node.Nodes, "a.txt")
            Assert.Equal("a.txt", CType(GetPrivate(m, "MainTabs"), TabControl).SelectedTab.Text)
            Assert.Equal("from the tree", CType(GetPrivate(m, "Box"), RichTextBox).Text)
        Finally
            m.Dispose()
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub StripsAndTabsAreDrawnInTheirColours()
        Dim m = OpenMain()
        Try
            ' The status strip's designer sets RenderMode after its colours; they are still the ones drawn.
            Dim status As Custi.CStatus = GetPrivate(m, "StatusStrip")
            Dim menu As Custi.CMenu = GetPrivate(m, "MainMenu")
            Dim tabs As Custi.MainTabs = GetPrivate(m, "MainTabs")
            Dim b As Bitmap = Snap(status)
            ' The status strip is checked against its gradient end on the bottom row, one pixel in
            ' from the left edge.
            Near(status.StatusStripGradientEnd, b.GetPixel(1, b.Height - 1))
            b = Snap(menu)
            Near(menu.MenuStripGradientBegin, b.GetPixel(0, b.Height - 1))
            Dim r As Rectangle = tabs.GetTabRect(0)
            ' Three pixels in from the first tab's bottom-left corner keeps the sample inside the
            ' header and off its border.
            Near(tabs.TBackColor, Snap(tabs).GetPixel(r.X + 3, r.Bottom - 3))
            ' Mono paints nothing behind a context menu that has a background image.
            Dim right As ContextMenuStrip = GetPrivate(m, "TBRight")
            Near(New ProfessionalColorTable().ToolStripGradientBegin, Snap(right).GetPixel(right.Width \ 2, 2))
        Finally
            m.Dispose()
        End Try
    End Sub

    'Gradients are sampled near one end
    Private Shared Sub Near(ByVal expected As Color, ByVal actual As Color)
        ' Sums the channel differences and ignores alpha: an expected (0,0,255) against a drawn
        ' (5,5,245) gives 20 and passes, while a sum of 24 fails.
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) + Math.Abs(CInt(expected.G) - actual.G) + Math.Abs(CInt(expected.B) - actual.B) < 24, expected.ToString & " <> " & actual.ToString)
    End Sub

    Private Shared Function Snap(ByVal c As Control) As Bitmap
        Dim b As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(b, New Rectangle(Point.Empty, c.Size))
        Return b
    End Function

    <Fact>
    Public Sub LineGutterWidensAsTheBoxGainsLines()
        Dim m = OpenMain()
        Try
            Dim box As RichTextBox = GetPrivate(m, "Box")
            Dim gutter As LineNums = GetPrivate(m, "LNum")
            box.Text = "one line"
            Dim narrow As Integer = gutter.Width
            ' A thousand LF-separated lines need four-digit numbers, against one digit for a
            ' single line.
            box.Text = String.Join(vbLf, Enumerable.Repeat("x", 1000))
            Assert.True(gutter.Width > narrow)
        Finally
            m.Dispose()
        End Try
    End Sub
End Class
