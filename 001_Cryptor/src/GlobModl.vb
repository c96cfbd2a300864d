''' <summary>
''' Program-wide flags; these initial values hold until code assigns them.
''' </summary>
Module GlobModl
    Public bHide As Boolean = False
    Public bZIP As Boolean = False
    Public bOpen As Boolean = True
    Public OpenFiltIn As Integer = 1
End Module
