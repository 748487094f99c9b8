''' <summary>
''' An ApplicationException subtype that adds no members of its own.
''' </summary>
Public Class ComboItemNotFoundException
    Inherits System.ApplicationException
End Class
