''' <summary>
''' Control created for the "$SUBMITTO" type, adding nothing to bbcontrol.
''' </summary>
Public Class bbsubmitto : Inherits bbcontrol

End Class
