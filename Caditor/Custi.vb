Imports System.IO
Imports System.Drawing.Drawing2D
'''<summary>Custom drawn strips and tabs, and the Caxer file tree</summary>
Namespace Global.Custi
    '''<summary>Draws a strip in the colours of its table</summary>
    Friend Class StripRenderer
        Inherits ToolStripProfessionalRenderer
        ''' <summary>
        ''' Every colour the renderer paints comes from this table, and each strip's Table reads the
        ''' strip's own colour properties each time it is asked, so a changed property shows at the
        ''' next paint without a new renderer.
        ''' </summary>
        Sub New(ByVal table As ProfessionalColorTable)
            MyBase.New(table)
        End Sub
        'The strip's gradient, then its background image over it. Mono paints nothing behind a drop-down
        'with a background image (it shows black), so such a drop-down (the context menus) is drawn as a strip.
        Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
            ' ColorTable is the table given to the constructor, so t holds the owning strip's
            ' colours.
            Dim s As ToolStrip = e.ToolStrip, r As Rectangle = s.ClientRectangle, t As ProfessionalColorTable = ColorTable
            ' A zero-width or zero-height rectangle would make LinearGradientBrush throw, so such
            ' strips, and drop-downs without an image, are left to the stock painting.
            If (TypeOf s Is ToolStripDropDown AndAlso s.BackgroundImage Is Nothing) OrElse r.Width = 0 OrElse r.Height = 0 Then
                MyBase.OnRenderToolStripBackground(e)
                Return
            End If
            Dim b As LinearGradientBrush
            ' The menu strip's gradient runs left to right, while status and tool strips run top
            ' to bottom.
            If TypeOf s Is MenuStrip Then
                b = New LinearGradientBrush(r, t.MenuStripGradientBegin, t.MenuStripGradientEnd, LinearGradientMode.Horizontal)
            ElseIf TypeOf s Is StatusStrip Then
                b = New LinearGradientBrush(r, t.StatusStripGradientBegin, t.StatusStripGradientEnd, LinearGradientMode.Vertical)
            Else
                b = New LinearGradientBrush(r, t.ToolStripGradientBegin, t.ToolStripGradientEnd, LinearGradientMode.Vertical)
                ' Three stops put the Middle colour at half the height: on a 24-pixel-high strip,
                ' Begin is at row 0, Middle at row 12 and End at row 24.
                b.InterpolationColors = New ColorBlend() With {.Colors = {t.ToolStripGradientBegin, t.ToolStripGradientMiddle, t.ToolStripGradientEnd}, .Positions = {0, 0.5F, 1}}
            End If
            ' Using disposes the brush once the fill is done, so each paint creates and frees its
            ' own brush.
            Using b
                e.Graphics.FillRectangle(b, r)
            End Using
            ' The image is drawn after the gradient, so any transparent pixels in it let the
            ' gradient show through.
            If s.BackgroundImage Is Nothing Then Return
            ' TextureBrush repeats the image across r, so a small image tiles over the whole strip
            ' instead of being stretched.
            Using tile As New TextureBrush(s.BackgroundImage)
                e.Graphics.FillRectangle(tile, r)
            End Using
        End Sub
    End Class

    Public Class CMenu
        Inherits MenuStrip
        Sub New()
            ' Table keeps a reference to this strip, so the renderer always reads the current
            ' values of the colour properties below.
            Renderer = New StripRenderer(New Table(Me))
        End Sub
        ' Setting RenderMode puts a stock renderer in place: the strip keeps its own.
        Protected Overrides Sub OnRendererChanged(ByVal e As EventArgs)
            ' Assigning Renderer raises this event again, but the second time the renderer is a
            ' StripRenderer and nothing is reassigned, so the replacement does not recurse.
            If Not TypeOf Renderer Is StripRenderer Then Renderer = New StripRenderer(New Table(Me))
            MyBase.OnRendererChanged(e)
        End Sub
        'The menus open in the strip's colours
        Protected Overrides Sub OnItemAdded(ByVal e As ToolStripItemEventArgs)
            ' Every drop-down shares the strip's renderer, so its items are drawn from the same
            ' Table as the strip itself.
            If TypeOf e.Item Is ToolStripDropDownItem Then CType(e.Item, ToolStripDropDownItem).DropDown.Renderer = Renderer
            MyBase.OnItemAdded(e)
        End Sub
        ' Mono lays a hosted text box (the find box) out at a preferred width of 0: hold the width it was given.
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            ' A hosted control's width is copied into its MinimumSize only while that minimum is
            ' still 0, so the first width above 1 is kept through later layouts.
            For Each host As ToolStripControlHost In Items.OfType(Of ToolStripControlHost)()
                If host.Control.MinimumSize.Width = 0 AndAlso host.Width > 1 Then host.Control.MinimumSize = New Size(host.Width, 0)
            Next
            MyBase.OnLayout(e)
            ' Mono takes an item's shortcut only if the item is laid out when the key is set, and the
            ' designer sets it while the strip's layout is suspended: it is set again once.
            For Each item As ToolStripMenuItem In Items.OfType(Of ToolStripMenuItem)()
                ' Placement None means the item has not been laid out yet; keyed makes each item's
                ' shortcut be set again only once.
                If item.ShortcutKeys <> Keys.None AndAlso item.Placement <> ToolStripItemPlacement.None AndAlso Not keyed.Contains(item) Then
                    keyed.Add(item)
                    Dim k As Keys = item.ShortcutKeys
                    ' Clearing the key and then assigning it again makes the item take the
                    ' shortcut now that it has been laid out.
                    item.ShortcutKeys = Keys.None
                    item.ShortcutKeys = k
                End If
            Next
        End Sub
        ''' <summary>
        ''' keyed holds the items whose shortcuts have already been set again; items are only ever
        ''' added to it.
        ''' </summary>
        Private ReadOnly keyed As New List(Of ToolStripMenuItem)
        ''' <summary>
        ''' These colours are stored only here and are read by Table whenever the strip or its
        ''' drop-downs are painted.
        ''' </summary>
        Public Property ImageMarginGradientBegin As Color
        Public Property ImageMarginGradientEnd As Color
        Public Property ImageMarginGradientMiddle As Color
        Public Property MenuBorder As Color
        Public Property MenuItemBorder As Color
        Public Property MenuItemPressedGradientBegin As Color
        Public Property MenuItemPressedGradientEnd As Color
        Public Property MenuItemPressedGradientMiddle As Color
        Public Property MenuItemSelected As Color
        Public Property MenuItemSelectedGradientBegin As Color
        Public Property MenuItemSelectedGradientEnd As Color
        '''<summary>The strip's ForeColor, the colour of its items' text</summary>
        Public Property MenuStripForeColor As Color
            Get
                ' There is no backing field: reading or writing this property reads or writes
                ' ForeColor directly.
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property MenuStripGradientBegin As Color
        Public Property MenuStripGradientEnd As Color

        ''' <summary>
        ''' Only the properties overridden here follow the strip; every other colour keeps
        ''' ProfessionalColorTable's own value.
        ''' </summary>
        Private Class Table
            Inherits ProfessionalColorTable
            Private ReadOnly m As CMenu
            Sub New(ByVal m As CMenu)
                Me.m = m
            End Sub
            ''' <summary>
            ''' Each getter returns the strip's property at the moment of painting, so nothing is
            ''' cached.
            ''' </summary>
            Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
                Get
                    Return m.ImageMarginGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
                Get
                    Return m.ImageMarginGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
                Get
                    Return m.ImageMarginGradientMiddle
                End Get
            End Property
            Public Overrides ReadOnly Property MenuBorder As Color
                Get
                    Return m.MenuBorder
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemBorder As Color
                Get
                    Return m.MenuItemBorder
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
                Get
                    Return m.MenuItemPressedGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
                Get
                    Return m.MenuItemPressedGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
                Get
                    Return m.MenuItemPressedGradientMiddle
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelected As Color
                Get
                    Return m.MenuItemSelected
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
                Get
                    Return m.MenuItemSelectedGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
                Get
                    Return m.MenuItemSelectedGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientBegin As Color
                Get
                    Return m.MenuStripGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientEnd As Color
                Get
                    Return m.MenuStripGradientEnd
                End Get
            End Property
        End Class
    End Class

    Public Class CTools
        Inherits ToolStrip
        Public Sub New()
            MyBase.New()
            ' This follows CMenu's pattern: the renderer reads this strip's properties through
            ' Table, and OnRendererChanged puts it back if it is replaced.
            Renderer = New StripRenderer(New Table(Me))
        End Sub
        Protected Overrides Sub OnRendererChanged(ByVal e As EventArgs)
            If Not TypeOf Renderer Is StripRenderer Then Renderer = New StripRenderer(New Table(Me))
            MyBase.OnRendererChanged(e)
        End Sub
        Public Property ToolStripBorder As Color
        Public Property ToolStripContentPanelGradientBegin As Color
        Public Property ToolStripContentPanelGradientEnd As Color
        Public Property ToolStripDropDownBackground As Color
        ''' <summary>
        ''' Like MenuStripForeColor, this keeps no value of its own and goes straight to ForeColor.
        ''' </summary>
        Public Property ToolStripForeColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property
        ''' <summary>
        ''' StripRenderer blends Begin, Middle and End from top to bottom across a tool strip.
        ''' </summary>
        Public Property ToolStripGradientBegin As Color
        Public Property ToolStripGradientEnd As Color
        Public Property ToolStripGradientMiddle As Color

        ''' <summary>
        ''' Table overrides only the tool-strip colours; other parts keep the stock table's colours.
        ''' </summary>
        Private Class Table
            Inherits ProfessionalColorTable
            Private ReadOnly t As CTools
            Sub New(ByVal t As CTools)
                Me.t = t
            End Sub
            Public Overrides ReadOnly Property ToolStripBorder As Color
                Get
                    Return t.ToolStripBorder
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin As Color
                Get
                    Return t.ToolStripContentPanelGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd As Color
                Get
                    Return t.ToolStripContentPanelGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
                Get
                    Return t.ToolStripDropDownBackground
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientBegin As Color
                Get
                    Return t.ToolStripGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientEnd As Color
                Get
                    Return t.ToolStripGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
                Get
                    Return t.ToolStripGradientMiddle
                End Get
            End Property
        End Class
    End Class

    Public Class CStatus
        Inherits StatusStrip
        Sub New()
            ' Only the two gradient colours come from this strip; StripRenderer fills it top to
            ' bottom.
            Renderer = New StripRenderer(New Table(Me))
        End Sub
        Protected Overrides Sub OnRendererChanged(ByVal e As EventArgs)
            If Not TypeOf Renderer Is StripRenderer Then Renderer = New StripRenderer(New Table(Me))
            MyBase.OnRendererChanged(e)
        End Sub
        Public Property StatusStripForeColor As Color
            Get
                Return ForeColor
            End Get
            Set(ByVal value As Color)
                ForeColor = value
            End Set
        End Property
        Public Property StatusStripGradientBegin As Color
        Public Property StatusStripGradientEnd As Color

        ''' <summary>
        ''' Table overrides just the status gradient, which is all StripRenderer reads for a
        ''' StatusStrip.
        ''' </summary>
        Private Class Table
            Inherits ProfessionalColorTable
            Private ReadOnly s As CStatus
            Sub New(ByVal s As CStatus)
                Me.s = s
            End Sub
            Public Overrides ReadOnly Property StatusStripGradientBegin As Color
                Get
                    Return s.StatusStripGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientEnd As Color
                Get
                    Return s.StatusStripGradientEnd
                End Get
            End Property
        End Class
    End Class

    '''<summary>The editor's tabs, drawn in TBackColor</summary>
    Public Class MainTabs
        Inherits TabControl
        Sub New()
            ' With OwnerDrawFixed, every tab has the same size and the control raises DrawItem for
            ' each tab, which OnDrawItem paints.
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub
        Public Property TBackColor As Color
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            ' DrawTab paints first, and the base call then raises DrawItem, so any handler draws
            ' on top of this painting.
            DrawTab(Me, TBackColor, e)
            MyBase.OnDrawItem(e)
        End Sub
        'Fills the tab in its colour and writes its text
        Friend Shared Sub DrawTab(ByVal tabs As TabControl, ByVal back As Color, ByVal e As DrawItemEventArgs)
            ' The fill covers the whole tab rectangle and hides the system's own tab background.
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, e.Bounds)
            End Using
            ' e.Index picks the page whose title is drawn; a title too long for the tab ends in an
            ' ellipsis.
            TextRenderer.DrawText(e.Graphics, tabs.TabPages(e.Index).Text, tabs.Font, e.Bounds, tabs.ForeColor, _
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

    '''<summary>The settings' tabs, drawn in TBackColor</summary>
    Public Class FlatTab
        Inherits TabControl
        Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub
        Public Property TBackColor As Color
        Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
            ' The same painting as MainTabs is used, so both kinds of tab look alike and differ
            ' only in TBackColor.
            MainTabs.DrawTab(Me, TBackColor, e)
            MyBase.OnDrawItem(e)
        End Sub
    End Class

    ''' <summary>
    ''' Dabox turns these names into colours with Color.FromName(value.ToString()), so each member
    ''' must be spelled as a known colour name.
    ''' </summary>
    Public Enum RtfColor
        Black
        White
    End Enum

    '''<summary>Fills the Caxer tree with the machine's drives and, when first opened, a folder's contents</summary>
    Public Class Caxer
        ''' <summary>
        ''' The tree is rebuilt from scratch, so any folders already opened are lost.
        ''' </summary>
        Public Sub CreateTree(ByVal tree As TreeView)
            ' Node paths join with the system's separator, so a node's FullPath is its file's path
            ' ("C:" gives C:\dir; the root "/" gives //dir, which Unix reads as /dir).
            tree.PathSeparator = Path.DirectorySeparatorChar
            tree.Nodes.Clear()
            For Each d As String In Environment.GetLogicalDrives()
                ' Trimming turns "C:\" into "C:", so that PathSeparator adds the only separator; a
                ' Unix root "/" trims to empty and is kept as "/".
                Dim t As String = d.TrimEnd(Path.DirectorySeparatorChar)
                If t = "" Then t = d
                ' Drives use image 1 and each gets a placeholder child.
                AddFolder(tree.Nodes, t, 1)
            Next
        End Sub
        Public Sub EnumerateDirectory(ByVal node As TreeNode)
            ' Clearing removes the placeholder, along with any children from an earlier read, so
            ' opening a folder again lists it afresh.
            node.Nodes.Clear()
            ' FullPath joins node texts with PathSeparator: the drive "C:" holding "Users" gives
            ' "C:\Users".
            Dim dir As String = node.FullPath
            ' "C:" alone is the drive's current folder, and Mono reads "//dir" alone as a network name.
            If Not dir.EndsWith(Path.DirectorySeparatorChar) Then dir &= Path.DirectorySeparatorChar
            Try
                ' Both lists are read before any node is added, so an error while reading either
                ' one leaves the node empty instead of half filled.
                Dim subs() As String = Directory.GetDirectories(dir)
                Dim files() As String = Directory.GetFiles(dir)
                ' Folders come first and files after them, each in Array.Sort's default order.
                Array.Sort(subs) : Array.Sort(files)
                For Each s As String In subs
                    ' Subfolders use image 0 and get their own placeholder, so they can be opened
                    ' in turn.
                    AddFolder(node.Nodes, Path.GetFileName(s), 0)
                Next
                For Each f As String In files
                    ' Files use image 2 and have no children, so they show no expand mark.
                    node.Nodes.Add(New TreeNode(Path.GetFileName(f), 2, 2))
                Next
            Catch ex As Exception
                ' A folder that can't be read (no access, drive not ready) shows empty.
            End Try
        End Sub
        'A folder node gets an empty placeholder child until it is first opened
        Private Sub AddFolder(ByVal nodes As TreeNodeCollection, ByVal text As String, ByVal img As Integer)
            Dim n As New TreeNode(text, img, img)
            ' The empty child makes the tree draw an expand mark; EnumerateDirectory clears it
            ' when the folder is listed.
            n.Nodes.Add("")
            nodes.Add(n)
        End Sub
    End Class
End Namespace
