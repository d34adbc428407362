''' <summary>
''' Subclasses the Computer device class with no added members, served by Cadit.Computer.
''' </summary>
Friend Class Compu
    Inherits Microsoft.VisualBasic.Devices.Computer

End Class
