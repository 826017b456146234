''' <summary>
''' Exposes the application title and version from the assembly info as shared read-only values,
''' plus one shared edit_serial string kept in a static field, so every caller sees the same value.
''' </summary>
Class propertyes

    Enum prog
        title
        version
    End Enum

    Public Shared ReadOnly Property progTitle As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property

    Public Shared ReadOnly Property progVersion As String
        Get
            Dim Version As System.Version = My.Application.Info.Version
            Return String.Format("{0}.{1}.{2}.{3}", Version.Major, Version.Minor, Version.Build, Version.Revision)
        End Get
    End Property

    ''' <summary>
    ''' Holds Nothing until edit_serial is first set.
    ''' </summary>
    Private Shared edit_value As String
    Public Shared Property edit_serial As String
        Get
            Return edit_value
        End Get
        Set(value As String)
            edit_value = value
        End Set
    End Property


End Class
