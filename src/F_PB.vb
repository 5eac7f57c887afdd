''' <summary>
''' Declares the class F_PB, whose body as written contains no members.
''' </summary>
Public Class F_PB

End Class
