Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
'''<summary>The line-number gutter: numbers ParentBox's visible lines at their heights</summary>
Public Class LineNums
    Inherits Control
    ''' <summary>
    ''' Used by DockSide and MarginLines_Side. For margin lines, Height means both sides: OnPaint
    ''' draws the left and the right edge for it.
    ''' </summary>
    Public Enum LineNumberDockSide
        None
        Left
        Right
        Height
    End Enum
    ''' <summary>
    ''' The RichTextBox this gutter follows. It is only set through ParentBox, which also moves the
    ''' event handlers.
    ''' </summary>
    Private box As RichTextBox
    Sub New()
        ' Double buffering stops flicker while the box scrolls, and ResizeRedraw repaints on every
        ' size change.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub
    Public Property _SeeThroughMode_ As Boolean
    Public Property AutoSizing As Boolean
    Public Property BackgroundGradient_AlphaColor As Color
    Public Property BackgroundGradient_BetaColor As Color
    Public Property BackgroundGradient_Direction As LinearGradientMode
    Public Property BorderLines_Color As Color
    Public Property BorderLines_Style As DashStyle
    Public Property BorderLines_Thickness As Single
    Public Property DockSide As LineNumberDockSide
    Public Property GridLines_Color As Color
    Public Property GridLines_Style As DashStyle
    Public Property GridLines_Thickness As Single
    ''' <summary>
    ''' OnPaint turns this into StringFormat alignments by testing the ContentAlignment bits for
    ''' columns and rows.
    ''' </summary>
    Public Property LineNrs_Alignment As ContentAlignment
    Public Property LineNrs_AntiAlias As Boolean
    Public Property LineNrs_AsHexadecimal As Boolean
    Public Property LineNrs_ClippedByItemRectangle As Boolean
    Public Property LineNrs_LeadingZeroes As Boolean
    ''' <summary>
    ''' Width moves each number right and is also added to the auto-sized width; Height moves each
    ''' number down.
    ''' </summary>
    Public Property LineNrs_Offset As Size
    Public Property MarginLines_Color As Color
    Public Property MarginLines_Side As LineNumberDockSide
    Public Property MarginLines_Style As DashStyle
    Public Property MarginLines_Thickness As Single
    Public Property Show_BackgroundGradient As Boolean
    Public Property Show_BorderLines As Boolean
    Public Property Show_GridLines As Boolean
    Public Property Show_LineNrs As Boolean
    Public Property Show_MarginLines As Boolean
    Public Property ParentBox As RichTextBox
        Get
            Return box
        End Get
        Set(ByVal value As RichTextBox)
            ' The old box's handlers are removed first, so a box that is replaced no longer
            ' repaints this gutter, and setting the same box twice does not subscribe twice.
            If box IsNot Nothing Then
                RemoveHandler box.VScroll, AddressOf BoxChanged
                RemoveHandler box.TextChanged, AddressOf BoxChanged
                RemoveHandler box.Resize, AddressOf BoxChanged
                RemoveHandler box.SelectionChanged, AddressOf BoxChanged
            End If
            box = value
            If box IsNot Nothing Then
                AddHandler box.VScroll, AddressOf BoxChanged
                AddHandler box.TextChanged, AddressOf BoxChanged
                AddHandler box.Resize, AddressOf BoxChanged
                AddHandler box.SelectionChanged, AddressOf BoxChanged
            End If
            Invalidate()
        End Set
    End Property

    'Follows the box: widens for more digits and repaints
    Private Sub BoxChanged(ByVal sender As Object, ByVal e As EventArgs)
        If AutoSizing Then
            ' The width fits the number of the last line, which has the most digits. For 250 lines
            ' in decimal it measures "250", then adds padding, the offset and the margin line
            ' thickness.
            Dim w As Integer = TextRenderer.MeasureText(Number(LineCount), Font).Width + Padding.Horizontal + LineNrs_Offset.Width + CInt(MarginLines_Thickness)
            If Width <> w Then Width = w
        End If
        Invalidate()
    End Sub

    Private Function LineCount() As Integer
        ' This is the line of the position after the last character. A trailing line break
        ' therefore counts as one more line, and empty text gives 1.
        Return box.GetLineFromCharIndex(box.TextLength) + 1
    End Function

    'A line's number as shown: decimal or hexadecimal, padded with zeroes to the widest number
    Private Function Number(ByVal n As Integer) As String
        Dim digits As Integer = If(LineNrs_LeadingZeroes, If(LineNrs_AsHexadecimal, LineCount.ToString("X"), LineCount.ToString).Length, 1)
        Return n.ToString(If(LineNrs_AsHexadecimal, "X", "D") & digits)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' A LinearGradientBrush cannot be built on an empty rectangle, so a zero-sized control
        ' skips the gradient.
        If Show_BackgroundGradient AndAlso Not _SeeThroughMode_ AndAlso Width > 0 AndAlso Height > 0 Then
            Using b As New LinearGradientBrush(ClientRectangle, BackgroundGradient_AlphaColor, BackgroundGradient_BetaColor, BackgroundGradient_Direction)
                g.FillRectangle(b, ClientRectangle)
            End Using
        End If
        If box IsNot Nothing AndAlso box.Visible Then
            g.TextRenderingHint = If(LineNrs_AntiAlias, TextRenderingHint.AntiAlias, TextRenderingHint.SystemDefault)
            ' The box's top-left in this control's coordinates, since the two may sit in different parents.
            Dim top As Integer = PointToClient(box.PointToScreen(Point.Empty)).Y
            ' Numbers are drawn only beside the box's visible client area.
            g.SetClip(New Rectangle(0, top, Width, box.ClientSize.Height))
            ' The first and last visible lines are the lines of the characters at the box's
            ' top-left and bottom-left pixels.
            Dim first As Integer = box.GetLineFromCharIndex(box.GetCharIndexFromPosition(Point.Empty))
            Dim last As Integer = box.GetLineFromCharIndex(box.GetCharIndexFromPosition(New Point(0, box.ClientSize.Height - 1)))
            Dim count As Integer = LineCount()
            Using grid As New Pen(GridLines_Color, GridLines_Thickness), fore As New SolidBrush(ForeColor), sf As New StringFormat()
                grid.DashStyle = GridLines_Style
                Dim a As Integer = LineNrs_Alignment
                ' Right column bits (&H444) give Far and centre column bits (&H222) give Center.
                ' Rows work the same way: &H700 is bottom and &H70 is middle. MiddleRight (&H40)
                ' gives Far horizontally and Center vertically.
                sf.Alignment = If(a And &H444, StringAlignment.Far, If(a And &H222, StringAlignment.Center, StringAlignment.Near))
                sf.LineAlignment = If(a And &H700, StringAlignment.Far, If(a And &H70, StringAlignment.Center, StringAlignment.Near))
                If Not LineNrs_ClippedByItemRectangle Then sf.FormatFlags = StringFormatFlags.NoClip
                ' This is the first visible line's top in this control's coordinates. It is above
                ' top when that line is partly scrolled out.
                Dim y As Integer = top + box.GetPositionFromCharIndex(box.GetFirstCharIndexFromLine(first)).Y
                For n As Integer = first To last
                    ' A line reaches down to the next one; the last one is one font height.
                    Dim nextY As Integer = If(n + 1 < count, top + box.GetPositionFromCharIndex(box.GetFirstCharIndexFromLine(n + 1)).Y, y + box.Font.Height)
                    Dim item As New Rectangle(Padding.Left + LineNrs_Offset.Width, y + LineNrs_Offset.Height, Width - Padding.Horizontal - LineNrs_Offset.Width, nextY - y)
                    If Show_LineNrs Then g.DrawString(Number(n + 1), Font, fore, item, sf)
                    ' The grid line goes on the last pixel row of each line, just above the next
                    ' line.
                    If Show_GridLines Then g.DrawLine(grid, 0, nextY - 1, Width, nextY - 1)
                    y = nextY
                Next
            End Using
            ' The clip is cleared so margin and border lines span the whole control height.
            g.ResetClip()
        End If
        If Show_MarginLines Then
            Using p As New Pen(MarginLines_Color, MarginLines_Thickness)
                p.DashStyle = MarginLines_Style
                If MarginLines_Side = LineNumberDockSide.Left OrElse MarginLines_Side = LineNumberDockSide.Height Then g.DrawLine(p, 0, 0, 0, Height)
                If MarginLines_Side = LineNumberDockSide.Right OrElse MarginLines_Side = LineNumberDockSide.Height Then g.DrawLine(p, Width - 1, 0, Width - 1, Height)
            End Using
        End If
        If Show_BorderLines Then
            Using p As New Pen(BorderLines_Color, BorderLines_Thickness)
                p.DashStyle = BorderLines_Style
                ' One pixel is taken from each size so the right and bottom edges fall inside the
                ' client area.
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End If
        ' The base call raises Paint after this drawing, so Paint handlers draw on top of it.
        MyBase.OnPaint(e)
    End Sub
End Class
