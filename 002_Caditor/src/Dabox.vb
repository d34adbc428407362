' SKELETON: to be filled by the Dasyn work (issue 6).
Namespace Global
    Public Enum TextAlign
        Left = 1
        Right = 2
        Center = 3
        Justify = 4
    End Enum
End Namespace

Namespace Global.Dasyn
    Public Enum DescriptorRecognition
        WholeWord
        StartsWith
        RegEx
    End Enum

    Public Enum DescriptorType
        Inclusive
        EndOfLine
        OpenClose
        Preprocessor
    End Enum

    Public Class HighlightDescriptor
    End Class

    Public Class Dabox
        Inherits RichTextBox
        Public Seperators As New List(Of Char)
        Public HighlightDescriptors As New List(Of HighlightDescriptor)
        Public Property EnableHighlighting As Boolean
        Public Property EnableAutoCompleteForm As Boolean
        Public Property CaseSensitive As Boolean
        Public Property HighlightColor As Custi.RtfColor
        Public Property TextColor As Custi.RtfColor
        Public Property MaxUndoRedoSteps As Integer
        Public Shadows Property SelectionAlignment As TextAlign
        Public Sub AddHighlightDescriptor(ByVal recognition As DescriptorRecognition, ByVal token As String, ByVal type As DescriptorType, ByVal color As Color, ByVal font As Font, ByVal useForAutoComplete As Boolean)
        End Sub
        Public Sub AddHighlightDescriptor(ByVal recognition As DescriptorRecognition, ByVal token As String, ByVal type As DescriptorType, ByVal closeToken As String, ByVal color As Color, ByVal font As Font, ByVal useForAutoComplete As Boolean)
        End Sub
        Public Sub InsertTextAsRtf(ByVal text As String)
        End Sub
    End Class
End Namespace
