' SKELETON: to be filled by the Custi work (issue 5).
Namespace Global.Custi
    Public Class CMenu
        Inherits MenuStrip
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
        Public Property MenuStripForeColor As Color
        Public Property MenuStripGradientBegin As Color
        Public Property MenuStripGradientEnd As Color
    End Class

    Public Class CTools
        Inherits ToolStrip
        Public Sub New()
            MyBase.New()
        End Sub
        Public Property ToolStripBorder As Color
        Public Property ToolStripContentPanelGradientBegin As Color
        Public Property ToolStripContentPanelGradientEnd As Color
        Public Property ToolStripDropDownBackground As Color
        Public Property ToolStripForeColor As Color
        Public Property ToolStripGradientBegin As Color
        Public Property ToolStripGradientEnd As Color
        Public Property ToolStripGradientMiddle As Color
    End Class

    Public Class CStatus
        Inherits StatusStrip
        Public Property StatusStripForeColor As Color
        Public Property StatusStripGradientBegin As Color
        Public Property StatusStripGradientEnd As Color
    End Class

    Public Class MainTabs
        Inherits TabControl
        Public Property TBackColor As Color
    End Class

    Public Class FlatTab
        Inherits TabControl
        Public Property TBackColor As Color
    End Class

    Public Enum RtfColor
        Black
        White
    End Enum

    Public Class Caxer
        Public Sub CreateTree(ByVal tree As TreeView)
        End Sub
        Public Sub EnumerateDirectory(ByVal node As TreeNode)
        End Sub
    End Class
End Namespace
