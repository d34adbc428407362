' SKELETON: to be filled by the LineNums work (issue 5).
Public Class LineNums
    Inherits Control
    Public Enum LineNumberDockSide
        None
        Left
        Right
        Height
    End Enum
    Public Property _SeeThroughMode_ As Boolean
    Public Property AutoSizing As Boolean
    Public Property BackgroundGradient_AlphaColor As Color
    Public Property BackgroundGradient_BetaColor As Color
    Public Property BackgroundGradient_Direction As Drawing2D.LinearGradientMode
    Public Property BorderLines_Color As Color
    Public Property BorderLines_Style As Drawing2D.DashStyle
    Public Property BorderLines_Thickness As Single
    Public Property DockSide As LineNumberDockSide
    Public Property GridLines_Color As Color
    Public Property GridLines_Style As Drawing2D.DashStyle
    Public Property GridLines_Thickness As Single
    Public Property LineNrs_Alignment As ContentAlignment
    Public Property LineNrs_AntiAlias As Boolean
    Public Property LineNrs_AsHexadecimal As Boolean
    Public Property LineNrs_ClippedByItemRectangle As Boolean
    Public Property LineNrs_LeadingZeroes As Boolean
    Public Property LineNrs_Offset As Size
    Public Property MarginLines_Color As Color
    Public Property MarginLines_Side As LineNumberDockSide
    Public Property MarginLines_Style As Drawing2D.DashStyle
    Public Property MarginLines_Thickness As Single
    Public Property ParentBox As RichTextBox
    Public Property Show_BackgroundGradient As Boolean
    Public Property Show_BorderLines As Boolean
    Public Property Show_GridLines As Boolean
    Public Property Show_LineNrs As Boolean
    Public Property Show_MarginLines As Boolean
End Class
