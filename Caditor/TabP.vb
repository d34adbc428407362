''' <summary>
''' A tab of Main. The one editor box moves between tabs, so each tab keeps its own text (TBText,
''' RTF when isrtf), its saved snapshot (orig), its file path and its caret (start).
''' </summary>
Public Class TabP
    Inherits TabPage

    Public Property isrtf As Boolean
    Public Property orig As String
    Public Property Path As String
    Public Property start As Integer
    Public Property TBText As String
End Class
