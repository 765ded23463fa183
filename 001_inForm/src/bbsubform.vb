''' <summary>
''' Creates and removes subforms, each a SplitterTable.Table stored in Main_Form.Tables under its
''' name and listed in the cb_Screens combo. A subform's events are those in the events list box
''' whose name prefix before the first dot equals the subform name. Adding and deleting both finish
''' by refreshing the event combos, so those combos match the current subforms.
''' </summary>
Public Class bbsubform
    Public Shared Sub AddSubForm(ByVal name As String, Optional ByVal addEvent As Boolean = True)
        Dim t As SplitterTable.Table = New SplitterTable.Table
        Main_Form.Tables.Add(name, t)
        t.InitOnForm(name, Main_Form.ContextMenuStrip1)
        Main_Form.ActiveProfile.AplyProfile(t)
        t.Visible = True
        Main_Form.cb_Screens.SelectedIndex = Main_Form.cb_Screens.Items.Add(name)
        Events_Management.RefreshEventCombos()
    End Sub
    Public Shared Sub DeleteSubForm(ByVal name As String)
        Main_Form.Tables.Remove(name)
        Main_Form.cb_Screens.Items.Remove(name)
        Main_Form.cb_Screens.SelectedIndex = 0
        For Each bbevent As bbevent In GetEvents(name)
            Events_Management.ListBoxEvents.Items.Remove(bbevent)
        Next
        Events_Management.RefreshEventCombos()
    End Sub
    Public Shared Function GetEvents(ByVal subformname As String) As IList
        Dim events As IList = New ArrayList
        For Each bbevent As bbevent In Events_Management.ListBoxEvents.Items
            If bbevent.RealSubformPrefix = subformname Then
                events.Add(bbevent)
            End If
        Next
        Return events
    End Function


End Class
