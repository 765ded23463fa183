' A layout profile for a narrow form, 180 wide with 16 rows of height 24. It runs the base
' defaults first, then overrides the text box font and the control heights and minimum widths set
' below. Everything it does not set, such as the 2 columns, keeps the base value.
Imports System.Drawing
Imports System
Public Class BlackBerryPearlProfile
    Inherits Profile
    Sub New()
        MyBase.New()
        Me.FormWidth = 180
        Me.RowsCount = 16
        Me.RowHeight = 24
        Me.TextboxFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextboxHeigth = 15
        Me.NumberboxHeigth = 20
        Me.SelectboxHeigth = CStr(20)
        Me.DateHeigth = CStr(15)
        Me.DateMinWidth = CStr(80)
        Me.TimeHeigth = CStr(15)
        Me.TimeMinWidth = CStr(70)
        Me.ButtonHeigth = CStr(40)
        Me.RadiobuttonMinWidth = CStr(5)
        Me.CheckboxMinWidth = CStr(5)
    End Sub
End Class
