''' <summary>
''' Declares the Terms of Use window that the main window's terms button opens.
''' </summary>
Public Class Form2_Terms_of_service

End Class
