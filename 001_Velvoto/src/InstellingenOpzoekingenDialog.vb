''' <summary>
''' Declares the class with an empty body that adds no members.
''' </summary>
Public Class InstellingenOpzoekingenDialog

End Class
