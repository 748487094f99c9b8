''' <summary>
''' Empty public class; it declares no members, state or behaviour.
''' </summary>
Public Class WorkingArea

End Class
