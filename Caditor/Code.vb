''' <summary>
''' A form built on the Dena.Snow base that clears the selection in ACode and then styles its window
''' from the "dena" value in the "global" section of cad.ini. An empty name, "Default", "Windows
''' 2K", or a failure to load dena.cthm turns the style manager off. Only "Windows 2K" also turns
''' off non-client painting.
''' </summary>
Public Class Code
    Inherits Dena.Snow

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ACode.Select(0, 0)

        'Dena
        Dim inif = New IniFile(Application.StartupPath & "\cad.ini")
        MyBase.FormStyleName = inif.IniRead("global", "dena")
        Try
            Dena.Style.Load(System.Windows.Forms.Application.StartupPath & "\dena.cthm")
            If MyBase.FormStyleName = "" OrElse MyBase.FormStyleName = "Default" OrElse MyBase.FormStyleName = "Windows 2K" Then Throw New Exception
            MyBase.UseFormStyleManager = True
            MyBase.EnableNCPaint = True
        Catch ex As Exception
            MyBase.UseFormStyleManager = False
            If MyBase.FormStyleName = "Windows 2K" Then
                MyBase.EnableNCPaint = False
            Else
                MyBase.EnableNCPaint = True
            End If
        End Try

    End Sub

End Class
