''' <summary>
''' Registers a console printer for setting changes, then assigns shared settings so each real
''' change is echoed before the summary.
''' </summary>
Module Program
    Sub Main()
        SubscribeToPropertyChanged(Sub(name, value) Console.WriteLine($"{name} changed to {value}"))
        strClientName = "Contoso"
        strSiteUrl = "https://example.com/sites/contoso"
        strClientName = "Contoso" ' same value again: prints nothing
        Console.WriteLine($"Client: {strClientName}, site: {strSiteUrl}")
    End Sub
End Module
