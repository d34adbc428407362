Imports System.Resources

Namespace Properties
    ''' <summary>
    ''' The images the forms' designers name and the tip texts, read from Properties\Resources.resx.
    ''' The images are blank placeholder art.
    ''' </summary>
    Friend Class Resources
        ''' <summary>
        ''' The base name must match the embedded resx name for this assembly, so moving or renaming
        ''' that resource makes every lookup below fail.
        ''' </summary>
        Private Shared ReadOnly Manager As New ResourceManager("Caditor.Properties.Resources", GetType(Resources).Assembly)

        ''' <summary>
        ''' GetObject returns Nothing for an unknown name, and CType passes that Nothing through, so
        ''' a misspelt name gives a missing image here rather than an exception.
        ''' </summary>
        Private Shared Function Img(ByVal name As String) As Bitmap
            Return CType(Manager.GetObject(name), Bitmap)
        End Function

        ''' <summary>
        ''' Each initializer runs once, when the class is first used, so every image loads at that
        ''' point and each property returns the same Bitmap on every read; a caller that disposes
        ''' one leaves it disposed for all other users.
        ''' </summary>
        Friend Shared ReadOnly Property align_center As Bitmap = Img("align_center")
        Friend Shared ReadOnly Property align_left As Bitmap = Img("align_left")
        Friend Shared ReadOnly Property align_right As Bitmap = Img("align_right")
        Friend Shared ReadOnly Property bold As Bitmap = Img("bold")
        Friend Shared ReadOnly Property build As Bitmap = Img("build")
        Friend Shared ReadOnly Property buildrun As Bitmap = Img("buildrun")
        Friend Shared ReadOnly Property direct As Bitmap = Img("direct")
        Friend Shared ReadOnly Property downl As Bitmap = Img("downl")
        Friend Shared ReadOnly Property footer As Bitmap = Img("footer")
        Friend Shared ReadOnly Property header As Bitmap = Img("header")
        Friend Shared ReadOnly Property italic As Bitmap = Img("italic")
        Friend Shared ReadOnly Property justify As Bitmap = Img("justify")
        Friend Shared ReadOnly Property line As Bitmap = Img("line")
        Friend Shared ReadOnly Property redo As Bitmap = Img("redo")
        Friend Shared ReadOnly Property rtfbar As Bitmap = Img("rtfbar")
        Friend Shared ReadOnly Property run As Bitmap = Img("run")
        Friend Shared ReadOnly Property splash As Bitmap = Img("splash")
        Friend Shared ReadOnly Property strike As Bitmap = Img("strike")
        Friend Shared ReadOnly Property textcolor As Bitmap = Img("textcolor")
        Friend Shared ReadOnly Property underline As Bitmap = Img("underline")
        Friend Shared ReadOnly Property undo As Bitmap = Img("undo")
        Friend Shared ReadOnly Property upload As Bitmap = Img("upload")
    End Class
End Namespace
