''' <summary>
''' Declares the class with no members, handlers or state in this code.
''' </summary>
Public Class usrCtrlWall

End Class
