Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property MessageParam1() As String
            Get
                Return ResourceManager.GetString("MessageParam1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam2() As String
            Get
                Return ResourceManager.GetString("MessageParam2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam3() As String
            Get
                Return ResourceManager.GetString("MessageParam3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam4() As String
            Get
                Return ResourceManager.GetString("MessageParam4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam5() As String
            Get
                Return ResourceManager.GetString("MessageParam5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam6() As String
            Get
                Return ResourceManager.GetString("MessageParam6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam7() As String
            Get
                Return ResourceManager.GetString("MessageParam7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam8() As String
            Get
                Return ResourceManager.GetString("MessageParam8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam9() As String
            Get
                Return ResourceManager.GetString("MessageParam9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam10() As String
            Get
                Return ResourceManager.GetString("MessageParam10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam11() As String
            Get
                Return ResourceManager.GetString("MessageParam11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam12() As String
            Get
                Return ResourceManager.GetString("MessageParam12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam13() As String
            Get
                Return ResourceManager.GetString("MessageParam13", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam14() As String
            Get
                Return ResourceManager.GetString("MessageParam14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam15() As String
            Get
                Return ResourceManager.GetString("MessageParam15", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam16() As String
            Get
                Return ResourceManager.GetString("MessageParam16", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam17() As String
            Get
                Return ResourceManager.GetString("MessageParam17", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam18() As String
            Get
                Return ResourceManager.GetString("MessageParam18", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam19() As String
            Get
                Return ResourceManager.GetString("MessageParam19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam20() As String
            Get
                Return ResourceManager.GetString("MessageParam20", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam21() As String
            Get
                Return ResourceManager.GetString("MessageParam21", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam22() As String
            Get
                Return ResourceManager.GetString("MessageParam22", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam23() As String
            Get
                Return ResourceManager.GetString("MessageParam23", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam24() As String
            Get
                Return ResourceManager.GetString("MessageParam24", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam25() As String
            Get
                Return ResourceManager.GetString("MessageParam25", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam26() As String
            Get
                Return ResourceManager.GetString("MessageParam26", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam27() As String
            Get
                Return ResourceManager.GetString("MessageParam27", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam28() As String
            Get
                Return ResourceManager.GetString("MessageParam28", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam29() As String
            Get
                Return ResourceManager.GetString("MessageParam29", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam30() As String
            Get
                Return ResourceManager.GetString("MessageParam30", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam31() As String
            Get
                Return ResourceManager.GetString("MessageParam31", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam32() As String
            Get
                Return ResourceManager.GetString("MessageParam32", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam33() As String
            Get
                Return ResourceManager.GetString("MessageParam33", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam34() As String
            Get
                Return ResourceManager.GetString("MessageParam34", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam35() As String
            Get
                Return ResourceManager.GetString("MessageParam35", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam36() As String
            Get
                Return ResourceManager.GetString("MessageParam36", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam37() As String
            Get
                Return ResourceManager.GetString("MessageParam37", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam38() As String
            Get
                Return ResourceManager.GetString("MessageParam38", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam39() As String
            Get
                Return ResourceManager.GetString("MessageParam39", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam40() As String
            Get
                Return ResourceManager.GetString("MessageParam40", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam41() As String
            Get
                Return ResourceManager.GetString("MessageParam41", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam43() As String
            Get
                Return ResourceManager.GetString("MessageParam43", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam44() As String
            Get
                Return ResourceManager.GetString("MessageParam44", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam45() As String
            Get
                Return ResourceManager.GetString("MessageParam45", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam46() As String
            Get
                Return ResourceManager.GetString("MessageParam46", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam47() As String
            Get
                Return ResourceManager.GetString("MessageParam47", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam48() As String
            Get
                Return ResourceManager.GetString("MessageParam48", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam49() As String
            Get
                Return ResourceManager.GetString("MessageParam49", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam50() As String
            Get
                Return ResourceManager.GetString("MessageParam50", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam51() As String
            Get
                Return ResourceManager.GetString("MessageParam51", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam53() As String
            Get
                Return ResourceManager.GetString("MessageParam53", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam54() As String
            Get
                Return ResourceManager.GetString("MessageParam54", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam55() As String
            Get
                Return ResourceManager.GetString("MessageParam55", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam56() As String
            Get
                Return ResourceManager.GetString("MessageParam56", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam57() As String
            Get
                Return ResourceManager.GetString("MessageParam57", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam58() As String
            Get
                Return ResourceManager.GetString("MessageParam58", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam59() As String
            Get
                Return ResourceManager.GetString("MessageParam59", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam60() As String
            Get
                Return ResourceManager.GetString("MessageParam60", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam61() As String
            Get
                Return ResourceManager.GetString("MessageParam61", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam62() As String
            Get
                Return ResourceManager.GetString("MessageParam62", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam63() As String
            Get
                Return ResourceManager.GetString("MessageParam63", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam64() As String
            Get
                Return ResourceManager.GetString("MessageParam64", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam65() As String
            Get
                Return ResourceManager.GetString("MessageParam65", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam66() As String
            Get
                Return ResourceManager.GetString("MessageParam66", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam67() As String
            Get
                Return ResourceManager.GetString("MessageParam67", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam69() As String
            Get
                Return ResourceManager.GetString("MessageParam69", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam70() As String
            Get
                Return ResourceManager.GetString("MessageParam70", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam71() As String
            Get
                Return ResourceManager.GetString("MessageParam71", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam72() As String
            Get
                Return ResourceManager.GetString("MessageParam72", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam73() As String
            Get
                Return ResourceManager.GetString("MessageParam73", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam74() As String
            Get
                Return ResourceManager.GetString("MessageParam74", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam75() As String
            Get
                Return ResourceManager.GetString("MessageParam75", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam76() As String
            Get
                Return ResourceManager.GetString("MessageParam76", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam77() As String
            Get
                Return ResourceManager.GetString("MessageParam77", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam78() As String
            Get
                Return ResourceManager.GetString("MessageParam78", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam79() As String
            Get
                Return ResourceManager.GetString("MessageParam79", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam80() As String
            Get
                Return ResourceManager.GetString("MessageParam80", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam81() As String
            Get
                Return ResourceManager.GetString("MessageParam81", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam82() As String
            Get
                Return ResourceManager.GetString("MessageParam82", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam83() As String
            Get
                Return ResourceManager.GetString("MessageParam83", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam84() As String
            Get
                Return ResourceManager.GetString("MessageParam84", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam85() As String
            Get
                Return ResourceManager.GetString("MessageParam85", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam86() As String
            Get
                Return ResourceManager.GetString("MessageParam86", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam88() As String
            Get
                Return ResourceManager.GetString("MessageParam88", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam89() As String
            Get
                Return ResourceManager.GetString("MessageParam89", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam90() As String
            Get
                Return ResourceManager.GetString("MessageParam90", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam91() As String
            Get
                Return ResourceManager.GetString("MessageParam91", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam92() As String
            Get
                Return ResourceManager.GetString("MessageParam92", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam94() As String
            Get
                Return ResourceManager.GetString("MessageParam94", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam95() As String
            Get
                Return ResourceManager.GetString("MessageParam95", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam96() As String
            Get
                Return ResourceManager.GetString("MessageParam96", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam97() As String
            Get
                Return ResourceManager.GetString("MessageParam97", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam98() As String
            Get
                Return ResourceManager.GetString("MessageParam98", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam99() As String
            Get
                Return ResourceManager.GetString("MessageParam99", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam102() As String
            Get
                Return ResourceManager.GetString("MessageParam102", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam103() As String
            Get
                Return ResourceManager.GetString("MessageParam103", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam104() As String
            Get
                Return ResourceManager.GetString("MessageParam104", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam105() As String
            Get
                Return ResourceManager.GetString("MessageParam105", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam106() As String
            Get
                Return ResourceManager.GetString("MessageParam106", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam107() As String
            Get
                Return ResourceManager.GetString("MessageParam107", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam108() As String
            Get
                Return ResourceManager.GetString("MessageParam108", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam109() As String
            Get
                Return ResourceManager.GetString("MessageParam109", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam110() As String
            Get
                Return ResourceManager.GetString("MessageParam110", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam111() As String
            Get
                Return ResourceManager.GetString("MessageParam111", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam112() As String
            Get
                Return ResourceManager.GetString("MessageParam112", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam113() As String
            Get
                Return ResourceManager.GetString("MessageParam113", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam114() As String
            Get
                Return ResourceManager.GetString("MessageParam114", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam115() As String
            Get
                Return ResourceManager.GetString("MessageParam115", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam116() As String
            Get
                Return ResourceManager.GetString("MessageParam116", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam117() As String
            Get
                Return ResourceManager.GetString("MessageParam117", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam118() As String
            Get
                Return ResourceManager.GetString("MessageParam118", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam119() As String
            Get
                Return ResourceManager.GetString("MessageParam119", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam120() As String
            Get
                Return ResourceManager.GetString("MessageParam120", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam121() As String
            Get
                Return ResourceManager.GetString("MessageParam121", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam122() As String
            Get
                Return ResourceManager.GetString("MessageParam122", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam123() As String
            Get
                Return ResourceManager.GetString("MessageParam123", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam124() As String
            Get
                Return ResourceManager.GetString("MessageParam124", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam125() As String
            Get
                Return ResourceManager.GetString("MessageParam125", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam126() As String
            Get
                Return ResourceManager.GetString("MessageParam126", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam127() As String
            Get
                Return ResourceManager.GetString("MessageParam127", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam128() As String
            Get
                Return ResourceManager.GetString("MessageParam128", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam129() As String
            Get
                Return ResourceManager.GetString("MessageParam129", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam130() As String
            Get
                Return ResourceManager.GetString("MessageParam130", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam131() As String
            Get
                Return ResourceManager.GetString("MessageParam131", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam132() As String
            Get
                Return ResourceManager.GetString("MessageParam132", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam133() As String
            Get
                Return ResourceManager.GetString("MessageParam133", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam134() As String
            Get
                Return ResourceManager.GetString("MessageParam134", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam135() As String
            Get
                Return ResourceManager.GetString("MessageParam135", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MessageParam136() As String
            Get
                Return ResourceManager.GetString("MessageParam136", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
