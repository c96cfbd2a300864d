' A caller of DrareRen.Licenser: sets what a program would set, then checks the registration
' given on the command line.
Module Program

    ''' <summary>
    ''' Returns 1 only for a usage error and otherwise 0, even when a check fails, because the three
    ''' results are printed rather than returned.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.WriteLine("Usage: Example ORDER_NUMBER REGISTRATION_ID [CRYPTO_PASSWORD] [APPLICATION_TITLE] [REGISTRY_KEY]")
            Return 1
        End If
        ' The same registry path serves all three entries, which differ only by subkey. For
        ' example, with just two arguments each entry falls back to the default path under
        ' HKEY_CURRENT_USER.
        Dim registryKey As String = If(args.Length > 4, args(4), "HKEY_CURRENT_USER\Software\LicenserExample")
        Dim licenser As New DrareRen.Licenser With {
            .CryptographyPassword = If(args.Length > 2, args(2), "example"),
            .ApplicationTitle = If(args.Length > 3, args(3), "Licenser example"),
            .RegistryEntry_RegID = registryKey,
            .RegistryEntry_RegID_SubKey = "Registration",
            .RegistryEntry_InstallDate = registryKey,
            .RegistryEntry_InstallDate_SubKey = "Install",
            .RegistryEntry_ReinstallStopMark = registryKey,
            .RegistryEntry_ReinstallStopMark_SubKey = "Mark"}
        ' Compare tests only whether the ID matches the order, while CheckActive is given the same
        ' pair plus a flag set to True.
        Console.WriteLine("Compare: " & licenser.Compare(args(0), args(1)))
        Console.WriteLine("CheckActive: " & licenser.CheckActive(True, args(0), args(1)))
        Console.WriteLine("CheckInstallDate: " & licenser.CheckInstallDate())
        Return 0
    End Function
End Module
