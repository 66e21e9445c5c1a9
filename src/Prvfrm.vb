''' <summary>
''' Declares the Prvfrm class; this declaration adds no members or behaviour.
''' </summary>
Public Class Prvfrm

End Class
