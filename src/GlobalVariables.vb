''' <summary>
''' Holds six shared string settings, all starting as Nothing, whose setters store a new value only
''' when it differs and then raise a private PropertyChanged event with the property name and new
''' value. Code outside the module cannot handle that event directly, so it registers an Action
''' through SubscribeToPropertyChanged. Assigning an equal value, including Nothing over Nothing,
''' raises nothing. Handlers run synchronously inside the setter, on the assigning thread.
''' </summary>
Public Module GlobalVariables
    #Region "Generated Code"
    
    Private Delegate Sub PropertyChangedHandler(ByVal propertyName As String, ByVal propertyValue As Object)
    Private Event PropertyChanged As PropertyChangedHandler

    Private _strClientName as string = Nothing
    Public Property strClientName as string
        Get
            Return _strClientName
        End Get
        Set
            ' If the field holds "A", assigning "A" returns False and raises nothing, while
            ' assigning "a" stores it and raises ("strClientName", "a"), because the comparison is
            ' case-sensitive.
            If SetIfChanged(value, _strClientName) Then
                RaiseEvent PropertyChanged("strClientName", value)
            End If
        End Set
    End Property

    Private _strSMEs as string = Nothing
    Public Property strSMEs as string
        Get
            Return _strSMEs
        End Get
        Set
            If SetIfChanged(value, _strSMEs) Then
                RaiseEvent PropertyChanged("strSMEs", value)
            End If
        End Set
    End Property

    Private _strSharePointSubfolder as string = Nothing
    Public Property strSharePointSubfolder as string
        Get
            Return _strSharePointSubfolder
        End Get
        Set
            If SetIfChanged(value, _strSharePointSubfolder) Then
                RaiseEvent PropertyChanged("strSharePointSubfolder", value)
            End If
        End Set
    End Property

    Private _strOffice365CredentialsName as string = Nothing
    Public Property strOffice365CredentialsName as string
        Get
            Return _strOffice365CredentialsName
        End Get
        Set
            If SetIfChanged(value, _strOffice365CredentialsName) Then
                RaiseEvent PropertyChanged("strOffice365CredentialsName", value)
            End If
        End Set
    End Property

    Private _strSiteUrl as string = Nothing
    Public Property strSiteUrl as string
        Get
            Return _strSiteUrl
        End Get
        Set
            If SetIfChanged(value, _strSiteUrl) Then
                RaiseEvent PropertyChanged("strSiteUrl", value)
            End If
        End Set
    End Property

    Private _strAppSecretCredentialName as string = Nothing
    Public Property strAppSecretCredentialName as string
        Get
            Return _strAppSecretCredentialName
        End Get
        Set
            If SetIfChanged(value, _strAppSecretCredentialName) Then
                RaiseEvent PropertyChanged("strAppSecretCredentialName", value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The ByRef field lets one helper update any backing field, and the Boolean result tells the
    ''' setter whether to raise the event.
    ''' </summary>
    Friend Function SetIfChanged(Of T)(value as T, ByRef backingField as T) as Boolean
        ' Object.Equals treats two Nothing values as equal and one Nothing as different; for
        ' strings it compares the characters.
        If Not(Object.Equals(value, backingField)) Then
            backingField = value
            Return True
        End If
        Return false
    End Function

    'Call this to subscribe to changes in GlobalVariables module:
    Friend sub SubscribeToPropertyChanged(ByVal callback as Action(Of String, Object))
        ' Each call adds another handler, so registering the same callback twice makes it run
        ' twice per change.
        AddHandler PropertyChanged, AddressOf callback.Invoke
    End sub

    #End Region
End Module
