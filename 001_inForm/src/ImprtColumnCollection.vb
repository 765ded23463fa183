' A plain list of ImprtColumn entries that adds no members of its own.
Imports System.Collections.Generic
Public Class ImprtColumnCollection
    Inherits List(Of ImprtColumn)


End Class
