''' <summary>
''' Each event has a unique name.
''' </summary>
Public Class bbevent
    Public actions As Collection = New Collection()
    Public actiontypescondition As Dictionary(Of String, bbcondition) = New Dictionary(Of String, bbcondition)

    Public name As String

    ''' <summary>
    ''' Shared by all instances and filled lazily on the first read of PredefinedEventNames.
    ''' </summary>
    Private Shared _predefinedEvents As IList = New ArrayList()

    Public ReadOnly Property RealSubformPrefix() As String
        Get
            ' Only the first dot splits the name, so "a.b.c" has prefix "a" and real name "b.c"; a
            ' name without a dot has an empty prefix.
            Dim index As Integer = Me.name.IndexOf(".")
            If index <> -1 Then
                Return Me.name.Substring(0, index)
            Else
                Return ""
            End If
        End Get
    End Property

    Public ReadOnly Property RealName() As String
        Get
            Return RealName(Me.name)
        End Get
    End Property
    Public Shared ReadOnly Property RealName(ByVal fullName As String) As String
        Get
            Dim index As Integer = fullName.IndexOf(".")
            If index <> -1 Then
                Return fullName.Substring(index + 1)
            Else
                Return fullName
            End If
        End Get
    End Property
    ''' <summary>
    ''' Strips any subform prefix before the lookup, so "Sub1.Form_Load_Event" counts as predefined.
    ''' </summary>
    Public Shared ReadOnly Property IsPredefined(ByVal fullName As String) As Boolean
        Get
            Return PredefinedEventNames.Contains(RealName(fullName))
        End Get
    End Property

    Public ReadOnly Property RealNameXml() As String
        Get
            Return RealNameXml(RealName)
        End Get
    End Property

    ''' <summary>
    ''' Drops underscores and lowercases, e.g. "Form_Load_Event" becomes "formloadevent".
    ''' </summary>
    Public Shared ReadOnly Property RealNameXml(ByVal realname As String) As String
        Get
            Return realname.Replace("_", "").ToLower
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return name
    End Function

    Public ReadOnly Property IsPredefined() As Boolean
        Get
            Return PredefinedEventNames.Contains(Me.RealName)
        End Get
    End Property

    ''' <summary>
    ''' Compares against the converted form of each predefined name, so sXml must already be
    ''' lowercase and free of underscores to match.
    ''' </summary>
    Public Shared ReadOnly Property IsPredefinedXml(ByVal sXml As String) As Boolean
        Get
            For Each sOne As String In PredefinedEventNames
                If RealNameXml(sOne) = sXml Then Return True
            Next
            Return False
        End Get
    End Property

    Public Shared ReadOnly Property PredefinedEvents(ByVal subform As String) As IList
        Get
            Dim list As Object = New ArrayList
            For Each sOne As String In PredefinedEventNames
                Dim bboOne As New bbevent()
                ' An empty or null subform gives bare names; subform "S1" gives
                ' "S1.Form_Load_Event" and likewise for the other predefined names.
                bboOne.name = subform & IIf(String.IsNullOrEmpty(subform), "", ".") & sOne
                list.Add(bboOne)
            Next
            Return list
        End Get
    End Property

    Public Shared ReadOnly Property PredefinedEventNames() As IList
        Get
            ' Fills only while empty, and the caller receives the shared list itself, so anything
            ' added to it also counts as predefined from then on.
            If _predefinedEvents.Count = 0 Then
                _predefinedEvents.Add("Form_Load_Event")
                _predefinedEvents.Add("Form_Save_Event")
                _predefinedEvents.Add("Form_Submit_Event")
            End If
            Return _predefinedEvents
        End Get
    End Property

End Class
