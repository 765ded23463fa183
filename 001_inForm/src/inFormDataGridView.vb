''' <summary>
''' DataGridView subclass whose cell-painting override just calls the base painting.
''' </summary>
Public Class inFormDataGridView
    Inherits DataGridView

    Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
        MyBase.OnCellPainting(e)
    End Sub

End Class
