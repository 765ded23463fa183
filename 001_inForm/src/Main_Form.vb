' Declares the shared state of the main form's partial class: a string-keyed table map,
' lookup-table controls, layout and deletion counters, profile storage and a name list. The fields
' hold no logic themselves; other parts of the partial class read and write them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main_Form
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without New, so it holds Nothing until some code assigns a dictionary; its string
    ''' keys compare case-sensitively by default.
    ''' </summary>
    Friend Tables As System.Collections.Generic.Dictionary(Of String, SplitterTable.Table)
    Friend WithEvents ChBLookupCmb As System.Windows.Forms.CheckBox
    Friend WithEvents Cmb_LookuptbleCmb As System.Windows.Forms.ComboBox
    Friend WithEvents LstbLookupFieldcmb As System.Windows.Forms.ListBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Btn_lookuptablecmb As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents RadBtnLkptbl As System.Windows.Forms.RadioButton
    Friend WithEvents RadBtnFrm As System.Windows.Forms.RadioButton
    Friend WithEvents RadBtnFrmLkptbl As System.Windows.Forms.RadioButton

    Public savefilepath As String
    Public tempoptiongroup As String
    Public comingfromformload As Boolean
    Public current_bbcontrol As panel_combobox
    Public selected_bbcontrol As bbcontrol
    Public loadingcontrol As Boolean
    Public combobox_height As Integer
    Public combobox_length As Integer
    Public controlrows As Integer
    Public controlcols As Integer
    ''' <summary>
    ''' Dim at class level makes these two counters private to the form, unlike the public fields
    ''' around them.
    ''' </summary>
    Dim widthcount As Integer
    Dim heightcount As Integer
    Public delete_x As Integer
    Public delete_y As Integer
    Public optiongroups As ListBox
    Public loadedfirsttime As Boolean
    Private j As Integer
    Private i As Integer

    Public ActiveProfile As Profile
    Private ProfileList As New List(Of Profile)
    ''' <summary>
    ''' A Dictionary rejects a duplicate key on Add, so each string maps to at most one Profile.
    ''' </summary>
    Private ht As New Dictionary(Of String, Profile)
    Private DeviceChoise_OldSelectedIndex As Object


    'Name of the main screen, the first entry of cb_Screens
    Public Const TreeMainFormText As String = "MAIN"

    'Name Indexer
    Private cNameIndexes As New NameIndexer
    Public names As New List(Of String)

    'Lookup Tables
    Public lookuptablecoll As New LookupTableCollection

End Class
