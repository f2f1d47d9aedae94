Namespace localhost

    ' The completion callbacks that both proxies raise from their Async calls.
    Public Delegate Sub FindSalesTaxCompletedEventHandler(ByVal sender As Object, ByVal e As FindSalesTaxCompletedEventArgs)
    Public Delegate Sub DbTestCompletedEventHandler(ByVal sender As Object, ByVal e As DbTestCompletedEventArgs)
    Public Delegate Sub CurrentVersionCompletedEventHandler(ByVal sender As Object, ByVal e As CurrentVersionCompletedEventArgs)
    Public Delegate Sub RegisteredLicenseeCompletedEventHandler(ByVal sender As Object, ByVal e As RegisteredLicenseeCompletedEventArgs)
    Public Delegate Sub RegisterLicenseeCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterLicenseeCompletedEventArgs)
    Public Delegate Sub ValidateLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As ValidateLicenseCompletedEventArgs)
    Public Delegate Sub StartUpHttpCompletedEventHandler(ByVal sender As Object, ByVal e As StartUpHttpCompletedEventArgs)
    Public Delegate Sub RegisterHttpCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterHttpCompletedEventArgs)

End Namespace
