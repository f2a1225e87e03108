' The module is shared by the whole test process: each test uses values of its own.
Public Class GlobalVariablesTests
    <Fact>
    Public Sub EachSettingStoresItsValueAndReportsItsOwnName()
        Dim seen As New List(Of String)
        SubscribeToPropertyChanged(Sub(name, value) seen.Add(name & "=" & value))
        strClientName = "a1" : strSMEs = "a2" : strSharePointSubfolder = "a3"
        strOffice365CredentialsName = "a4" : strSiteUrl = "a5" : strAppSecretCredentialName = "a6"
        Assert.Equal({"a1", "a2", "a3", "a4", "a5", "a6"},
                     {strClientName, strSMEs, strSharePointSubfolder, strOffice365CredentialsName, strSiteUrl, strAppSecretCredentialName})
        ' Expects one notification per assignment, in assignment order, each naming the setting
        ' itself, e.g. strSiteUrl=a5.
        Assert.Equal({"strClientName=a1", "strSMEs=a2", "strSharePointSubfolder=a3", "strOffice365CredentialsName=a4",
                      "strSiteUrl=a5", "strAppSecretCredentialName=a6"}, seen)
    End Sub

    <Fact>
    Public Sub OnlyRealChangesReachEverySubscriberWithTheNewValueAlreadySet()
        Dim first As New List(Of String), second As New List(Of String)
        ' Reading strSMEs inside the callback shows the new value is already stored when
        ' subscribers run.
        SubscribeToPropertyChanged(Sub(name, value) first.Add(name & "=" & value & "/" & strSMEs))
        SubscribeToPropertyChanged(Sub(name, value) second.Add(name & "=" & value))
        strSMEs = "b1"
        ' Equal text in a different string object counts as no change, so nothing is recorded.
        strSMEs = New String("b1".ToCharArray()) ' the same text in another string object
        strSMEs = Nothing
        strSMEs = Nothing
        ' Nothing joins as empty text, so the change to Nothing records strSMEs=/ and the repeat
        ' records nothing.
        Assert.Equal({"strSMEs=b1/b1", "strSMEs=/"}, first)
        ' The second subscriber gets the same two calls.
        Assert.Equal({"strSMEs=b1", "strSMEs="}, second)
    End Sub
End Class
