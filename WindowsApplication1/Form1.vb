''' <summary>
''' The main window. The program's own screens are not part of this code.
''' </summary>
Public Class Form1
    Inherits Form

End Class
