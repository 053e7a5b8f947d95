''' <summary>
''' Declares the class; no members or behavior are defined in this body.
''' </summary>
Public Class ucUserParam

End Class
