''' <summary>
''' Declares the Quote class, which has no members.
''' </summary>
Public Class Quote

End Class
