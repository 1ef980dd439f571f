''' <summary>
''' Declares the FormMessageBox form class, whose body declares no members.
''' </summary>
Public Class FormMessageBox

End Class
