Option Explicit On

Imports System


' This interface guarantees that the implementing classes will
' have a target control and a value property
Public Interface controlvalued
    Property targetcontrol() As control_and_type
    Property value() As Object
End Interface

''' <summary>
''' Tells the lookup dialog whether an entry is being added or edited.
''' </summary>
Public Enum Lookupdialogstate
    adding
    editing
End Enum
