''' <summary>
''' Number box control; its values stay unquoted through the base valueToString.
''' </summary>
Public Class bbnumberbox : Inherits bbcontrol
End Class
