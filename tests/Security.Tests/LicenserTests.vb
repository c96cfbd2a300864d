Imports System.Reflection
Imports System.Windows.Forms
Imports DrareRen
Imports Xunit

Public Class LicenserTests

    ''' <summary>Issues a registration ID for an order the way the Licenser itself does.</summary>
    Private Shared Function Issue(ByVal licenser As Licenser, ByVal orderNumber As String) As String
        ' EncryptUseKey is private, so it is reached by reflection. Tests get the exact ID that
        ' Compare expects without writing one down.
        Return CStr(GetType(Licenser).GetMethod("EncryptUseKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(licenser, {orderNumber}))
    End Function

    <Fact>
    Public Sub Compare_AcceptsAnIdIssuedForTheOrder_AndRefusesOthers()
        Dim licenser As New Licenser With {.CryptographyPassword = "test-secret"}
        For Each order As String In {"A1234", "ORD-2026-000123"}
            Assert.True(licenser.Compare(order, Issue(licenser, order)))
        Next
        ' An ID issued for one order is refused for a neighbouring order number.
        Assert.False(licenser.Compare("ORD-2026-000124", Issue(licenser, "ORD-2026-000123")))
        Assert.False(licenser.Compare("A1234", "not a registration id"))
        Assert.False(licenser.Compare("ORD-1234", "not a registration id"))
        ' A different CryptographyPassword refuses the same ID, so the ID depends on the password.
        Assert.False(New Licenser With {.CryptographyPassword = "other"}.Compare("A1234", Issue(licenser, "A1234")))
    End Sub

    <Fact>
    Public Sub CheckActive_AndCheckInstallDate_RefuseWhileTheStringsAreAbsent()
        Dim licenser As New Licenser With {
            .ApplicationTitle = "Licenser tests",
            .CryptographyPassword = "test-secret",
            .RegistryEntry_RegID = "HKEY_CURRENT_USER\Software\LicenserTests",
            .RegistryEntry_RegID_SubKey = "Registration",
            .RegistryEntry_InstallDate = "HKEY_CURRENT_USER\Software\LicenserTests",
            .RegistryEntry_InstallDate_SubKey = "Install"}
        Dim regId As String = Issue(licenser, "A1234")
        ' CheckActive gives False for both flag values even with a valid ID.
        Assert.False(licenser.CheckActive(True, "A1234", regId))
        Assert.False(licenser.CheckActive(False, "A1234", regId))
        Assert.False(licenser.CheckInstallDate())
        ' A Licenser with nothing set also gives False.
        Assert.False(New Licenser().CheckInstallDate())
    End Sub

    <Fact>
    Public Sub SortTree_LeavesTheNodesInPlace()
        Using tree As New TreeView
            tree.Nodes.Add("beta")
            tree.Nodes.Add("gamma")
            tree.Nodes.Add("alpha")
            ' Acura is built with an empty string and its result is discarded. The test asserts
            ' that the nodes keep their insertion order: beta, gamma, alpha.
            Call New Licenser.Acura("").SortTree(tree, SortOrder.Ascending)
            Assert.Equal({"beta", "gamma", "alpha"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(node) node.Text))
        End Using
    End Sub
End Class
