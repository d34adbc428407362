' A splash form whose timer fades it in by 0.05 opacity per tick, holds it for two seconds near
' 0.95, then fades it out by the same step and closes it.
Imports System.Threading

Public Class Splash
    Private Start As Boolean = True

    Public Sub New()

        InitializeComponent()
        Me.Tick.Start()

    End Sub

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick

        If Me.Opacity < 0.9500000000000003 AndAlso Start Then
            Me.Opacity = Me.Opacity + 0.05
        ElseIf Me.Opacity = 0.9500000000000003 AndAlso Start Then
            Thread.Sleep(2000)
            Start = False
        ElseIf Me.Opacity <= 0.9500000000000003 AndAlso Me.Opacity > 0 Then
            Me.Opacity = Me.Opacity - 0.05
        Else
            Me.Close()
        End If

    End Sub

End Class
