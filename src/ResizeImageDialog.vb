''' <summary>
''' Declares ResizeImageDialog with a class body that defines no members.
''' </summary>
Public Class ResizeImageDialog

End Class
