' A Windows Forms window class that inherits Snow and implements Clugs.IPluginHost, holding its
' menus, toolbars, context menus, dialogs, panels, tree view and timer as fields alongside private
' state fields. Dispose releases the designer's component container before handing off to the base
' class. The Imports let the class name types from Dena, Clugs, Drawing, Windows Forms and
' Threading without qualifying them.
Imports Dena
Imports Clugs
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Threading

<System.ComponentModel.DesignerCategory("form")>
Partial Public Class Main : Inherits Snow : Implements Clugs.IPluginHost

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Follows the standard dispose pattern: disposing is True for an explicit Dispose call and
    ''' False when the finalizer runs, so managed objects are only touched on the explicit path.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Both tests are needed: on the finalizer path the container may already be finalized, and
        ' a form that never had components added to it has no container at all, so calling Dispose
        ' on it would throw.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths and after the container is released, so the base class always gets to
        ' free its own handle and resources even when this class had nothing to clean up.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' These three strips are typed as Custi classes rather than the stock StatusStrip, MenuStrip
    ''' and ToolStrip, so items placed on them must fit whatever those types accept.
    ''' </summary>
    Private StatusStrip As Custi.CStatus
    Private MainMenu As Custi.CMenu
    Private DevBar As Custi.CTools
    Private EditMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemUndo As System.Windows.Forms.ToolStripMenuItem
    Private EditSep1 As System.Windows.Forms.ToolStripSeparator
    Private ItemCut As System.Windows.Forms.ToolStripMenuItem
    Private ItemCopy As System.Windows.Forms.ToolStripMenuItem
    Private ItemPaste As System.Windows.Forms.ToolStripMenuItem
    Private ItemDelete As System.Windows.Forms.ToolStripMenuItem
    Private EditSep2 As System.Windows.Forms.ToolStripSeparator
    Private ItemSAll As System.Windows.Forms.ToolStripMenuItem
    Private HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemDocs As System.Windows.Forms.ToolStripMenuItem
    Private ItemAbout As System.Windows.Forms.ToolStripMenuItem
    Private HelpSep1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' PrintDialog, PageSetupDialog and PrintPreviewDialog each act on the PrintDocument assigned
    ''' to their Document property, so they only work once a document such as PrintFile is attached
    ''' to them.
    ''' </summary>
    Private PTextD As System.Windows.Forms.PrintDialog
    Private PrintFile As System.Drawing.Printing.PrintDocument
    Private FindBox As System.Windows.Forms.ToolStripTextBox
    Private FindLbl As System.Windows.Forms.ToolStripMenuItem
    Private ItemRedo As System.Windows.Forms.ToolStripMenuItem
    Private RTFbar As Custi.CTools
    Private BoldButton As System.Windows.Forms.ToolStripButton
    Private ItalicButton As System.Windows.Forms.ToolStripButton
    Private UnderlineButton As System.Windows.Forms.ToolStripButton
    Private ColorButton As System.Windows.Forms.ToolStripButton
    Private FontFace As System.Windows.Forms.ToolStripComboBox
    Private FontSize As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' After ShowDialog returns DialogResult.OK the chosen colour is read from its Color property;
    ''' on Cancel that property keeps its previous value.
    ''' </summary>
    Private FntClrDlg As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' ContextMenuStrip instances appear only when attached to a control's ContextMenuStrip
    ''' property or shown explicitly, so this one and RightTabs stay inert until wired to a control.
    ''' </summary>
    Private TBRight As System.Windows.Forms.ContextMenuStrip
    Private RightCut As System.Windows.Forms.ToolStripMenuItem
    Private RightCopy As System.Windows.Forms.ToolStripMenuItem
    Private RightPaste As System.Windows.Forms.ToolStripMenuItem
    Private RightDelete As System.Windows.Forms.ToolStripMenuItem
    Private RightSep As System.Windows.Forms.ToolStripSeparator
    Private RightAll As System.Windows.Forms.ToolStripMenuItem
    Private RTFSep1 As System.Windows.Forms.ToolStripSeparator
    Private AlignLeft As System.Windows.Forms.ToolStripButton
    Private AlignCenter As System.Windows.Forms.ToolStripButton
    Private AlignRight As System.Windows.Forms.ToolStripButton
    Private RTFSep2 As System.Windows.Forms.ToolStripSeparator
    Private StrikeButton As System.Windows.Forms.ToolStripButton
    Private DevNew As System.Windows.Forms.ToolStripButton
    Private DevOpen As System.Windows.Forms.ToolStripButton
    Private DevSave As System.Windows.Forms.ToolStripButton
    Private DevPrint As System.Windows.Forms.ToolStripButton
    Private DevSep1 As System.Windows.Forms.ToolStripSeparator
    Private DevImport As System.Windows.Forms.ToolStripButton
    Private DevExport As System.Windows.Forms.ToolStripButton
    Private ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Private ToolSep1 As System.Windows.Forms.ToolStripSeparator
    Private ItemSettings As System.Windows.Forms.ToolStripMenuItem
    Private FindPanel As System.Windows.Forms.Panel
    Private SClose As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike most fields here these check boxes are Public, so code outside the class can read or
    ''' change their Checked state directly.
    ''' </summary>
    Public SCase As System.Windows.Forms.CheckBox
    Public SWhole As System.Windows.Forms.CheckBox
    Public SUp As System.Windows.Forms.CheckBox
    Private DevMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemImport As System.Windows.Forms.ToolStripMenuItem
    Private ItemExport As System.Windows.Forms.ToolStripMenuItem
    Private ItemSyn As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Public, so other classes can write status text straight into this label without going
    ''' through the form.
    ''' </summary>
    Public StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Private ItemOnline As System.Windows.Forms.ToolStripMenuItem
    Private DevSep0 As System.Windows.Forms.ToolStripSeparator
    Private UndoBtn As System.Windows.Forms.ToolStripButton
    Private RedoBtn As System.Windows.Forms.ToolStripButton
    Private DevSep3 As System.Windows.Forms.ToolStripSeparator
    Private SynBtn As System.Windows.Forms.ToolStripButton
    Private FileMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemNew As System.Windows.Forms.ToolStripMenuItem
    Private FileSep1 As System.Windows.Forms.ToolStripSeparator
    Private ItemOpen As System.Windows.Forms.ToolStripMenuItem
    Private FileSep2 As System.Windows.Forms.ToolStripSeparator
    Private ItemSave As System.Windows.Forms.ToolStripMenuItem
    Private ItemSaveas As System.Windows.Forms.ToolStripMenuItem
    Private FileSep3 As System.Windows.Forms.ToolStripSeparator
    Private ItemPrint As System.Windows.Forms.ToolStripMenuItem
    Private ItemRecent As System.Windows.Forms.ToolStripMenuItem
    Private ItemClear As System.Windows.Forms.ToolStripMenuItem
    Private RecSep As System.Windows.Forms.ToolStripSeparator
    Private I1 As System.Windows.Forms.ToolStripMenuItem
    Private I2 As System.Windows.Forms.ToolStripMenuItem
    Private I3 As System.Windows.Forms.ToolStripMenuItem
    Private I4 As System.Windows.Forms.ToolStripMenuItem
    Private FileSep4 As System.Windows.Forms.ToolStripSeparator
    Private ItemExit As System.Windows.Forms.ToolStripMenuItem
    Private FTPMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemUpload As System.Windows.Forms.ToolStripMenuItem
    Private ItemDown As System.Windows.Forms.ToolStripMenuItem
    Private DevDown As System.Windows.Forms.ToolStripButton
    Private DevUp As System.Windows.Forms.ToolStripButton
    Private DevSep4 As System.Windows.Forms.ToolStripSeparator
    Private ItemUpdates As System.Windows.Forms.ToolStripMenuItem
    Private EditSep3 As System.Windows.Forms.ToolStripSeparator
    Private ItemGoTo As System.Windows.Forms.ToolStripMenuItem
    Private ItemPPreview As System.Windows.Forms.ToolStripMenuItem
    Private ItemPSetup As System.Windows.Forms.ToolStripMenuItem
    Private FileSep35 As System.Windows.Forms.ToolStripSeparator
    Private PageSetup As System.Windows.Forms.PageSetupDialog
    Private PrintPrev As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' Typed as the LineNums class rather than a stock control, so its behaviour comes from that
    ''' class.
    ''' </summary>
    Private LNum As LineNums
    Private RightAddFavs As System.Windows.Forms.ToolStripMenuItem
    Private RightSep0 As System.Windows.Forms.ToolStripSeparator
    Private RightClear As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The tab container is a Custi.MainTabs and sTab holds a TabP, so swapping either for a stock
    ''' TabControl or TabPage would need a matching change here.
    ''' </summary>
    Private MainTabs As Custi.MainTabs
    Private sTab As TabP
    Private RTFimg As System.Windows.Forms.ToolStripButton
    Private ClugsMenu As System.Windows.Forms.ToolStripMenuItem
    Private RightTabs As System.Windows.Forms.ContextMenuStrip
    Private TabClose As System.Windows.Forms.ToolStripMenuItem
    Private TabsClose As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Public, so other classes can reach this Dasyn.Dabox instance directly through the form.
    ''' </summary>
    Public Box As Dasyn.Dabox
    Private FindReplace As System.Windows.Forms.ToolStripMenuItem
    Private CurLine As System.Windows.Forms.ToolStripStatusLabel
    Private DevBuild As System.Windows.Forms.ToolStripButton
    Private DevBRun As System.Windows.Forms.ToolStripButton
    Private DevRun As System.Windows.Forms.ToolStripButton
    Private DevSep5 As System.Windows.Forms.ToolStripSeparator
    Private CompilerM As System.Windows.Forms.ToolStripMenuItem
    Private ItemBuild As System.Windows.Forms.ToolStripMenuItem
    Private ItemBRun As System.Windows.Forms.ToolStripMenuItem
    Private ItemRun As System.Windows.Forms.ToolStripMenuItem
    Private ItemFeed As System.Windows.Forms.ToolStripMenuItem
    Private CloseX As System.Windows.Forms.ToolStripMenuItem
    Private EditSep4 As System.Windows.Forms.ToolStripSeparator
    Private ToUp As System.Windows.Forms.ToolStripMenuItem
    Private ToLow As System.Windows.Forms.ToolStripMenuItem
    Private EditSep5 As System.Windows.Forms.ToolStripSeparator
    Private ItemLines As System.Windows.Forms.ToolStripMenuItem
    Private LineLF As System.Windows.Forms.ToolStripMenuItem
    Private LineCR As System.Windows.Forms.ToolStripMenuItem
    Private MainPan As System.Windows.Forms.Panel
    Private ItemReopen As System.Windows.Forms.ToolStripMenuItem
    Private RightSep2 As System.Windows.Forms.ToolStripSeparator
    Private RightIns As System.Windows.Forms.ToolStripMenuItem
    Private ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemDev As System.Windows.Forms.ToolStripMenuItem
    Private ItemRTF As System.Windows.Forms.ToolStripMenuItem
    Private ViewSep As System.Windows.Forms.ToolStripSeparator
    Private FormatM As System.Windows.Forms.ToolStripMenuItem
    Private ItemANSI As System.Windows.Forms.ToolStripMenuItem
    Private ItemAscii As System.Windows.Forms.ToolStripMenuItem
    Private ItemBeu As System.Windows.Forms.ToolStripMenuItem
    Private ItemUni As System.Windows.Forms.ToolStripMenuItem
    Private ItemUtf7 As System.Windows.Forms.ToolStripMenuItem
    Private ItemUtf8 As System.Windows.Forms.ToolStripMenuItem
    Private ItemUtf32 As System.Windows.Forms.ToolStripMenuItem
    Private FavMenu As System.Windows.Forms.ToolStripMenuItem
    Private NoFavItem As System.Windows.Forms.ToolStripMenuItem
    Private RightTimeM As System.Windows.Forms.ToolStripMenuItem
    Private InsertDate As System.Windows.Forms.ToolStripMenuItem
    Private InsertTime As System.Windows.Forms.ToolStripMenuItem
    Private InsertUTC As System.Windows.Forms.ToolStripMenuItem
    Private RightSpecial As System.Windows.Forms.ToolStripMenuItem
    Private InsertMenu As System.Windows.Forms.ToolStripMenuItem
    Private TimeMenu As System.Windows.Forms.ToolStripMenuItem
    Private ItemDate As System.Windows.Forms.ToolStripMenuItem
    Private ItemTime As System.Windows.Forms.ToolStripMenuItem
    Private ItemUTC As System.Windows.Forms.ToolStripMenuItem
    Private ItemSpecial As System.Windows.Forms.ToolStripMenuItem
    Private HelpSep2 As System.Windows.Forms.ToolStripSeparator
    Private ItemTheme As System.Windows.Forms.ToolStripMenuItem
    Private DevDB As System.Windows.Forms.ToolStripButton
    Private ItemDBuild As System.Windows.Forms.ToolStripMenuItem
    Private ItemTips As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A TreeView draws node icons by index from the ImageList assigned to its ImageList property,
    ''' so CaxImg must hold an image at every index the nodes use.
    ''' </summary>
    Private CaxView As System.Windows.Forms.TreeView
    Private CaxImg As System.Windows.Forms.ImageList
    Private ViewSep2 As System.Windows.Forms.ToolStripSeparator
    Private ItemCaxer As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread only while Enabled is True, with Interval
    ''' in milliseconds, so its handler can touch controls without marshalling.
    ''' </summary>
    Private autosave As System.Windows.Forms.Timer
    Private Justify As System.Windows.Forms.ToolStripButton

#Region "Properties"
    ''' <summary>
    ''' Boolean fields such as this one, rtf and nt start as False until some code sets them.
    ''' </summary>
    Private MDown As Boolean

    Private st As Boolean

    ''' <summary>
    ''' String fields such as this one and oput start as Nothing; in Visual Basic the = operator
    ''' treats a Nothing String as equal to the empty string, but calling an instance method on it
    ''' throws.
    ''' </summary>
    Private cur As String

    ''' <summary>
    ''' Public, so other classes can read or replace this value directly.
    ''' </summary>
    Public Selected As String

    Private rtf As Boolean

    Private nt As Boolean

    ''' <summary>
    ''' Holds a Splash instance; it is Nothing until one is assigned.
    ''' </summary>
    Private spl As Splash

    ''' <summary>
    ''' Declared with empty parentheses, so no array exists until one is assigned; looping over or
    ''' indexing it before then throws NullReferenceException.
    ''' </summary>
    Private ipi() As IPlugin

    ''' <summary>
    ''' Starts as Keys.None, the enum's zero value, until a key is stored in it.
    ''' </summary>
    Private last As Keys

    Private th As Thread

    ''' <summary>
    ''' An Integer field that starts at 0 until assigned.
    ''' </summary>
    Private checkPrint As Integer

    Private ls As Integer

    ''' <summary>
    ''' FontStyle is a flags enumeration, so these four separate values can be combined with Or into
    ''' one style, for example FontStyle.Bold Or FontStyle.Italic gives 1 Or 2 = 3; each starts as
    ''' FontStyle.Regular, which is 0.
    ''' </summary>
    Private bold As Drawing.FontStyle

    Private italic As Drawing.FontStyle

    Private under As Drawing.FontStyle

    Private strike As Drawing.FontStyle

    ''' <summary>
    ''' The Global qualifier starts the lookup at the outermost namespace, so this names a top-level
    ''' TextAlign type that no imported namespace can shadow.
    ''' </summary>
    Private align As Global.TextAlign

    ''' <summary>
    ''' A String field that starts as Nothing until assigned, with the same rules as the other
    ''' String fields here.
    ''' </summary>
    Private oput As String

    Private s As Object
#End Region
End Class
