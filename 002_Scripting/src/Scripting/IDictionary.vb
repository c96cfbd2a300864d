' Exposes a COM dictionary to .NET code through a ComImport interface, so each call goes to the
' existing COM object rather than to managed code. On a dual interface, each member's vtable slot
' follows declaration order, so members must not be reordered. Keys and items cross as VARIANTs,
' and GetEnumerator bridges COM enumeration to For Each.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace Scripting
'
'  IDictionary 
'
<ComImport()> _
<Guid("42C642C1-97E1-11CF-978F-00A02463E06F")> _
<ComConversionLoss()> _
<TypeLibType(TypeLibTypeFlags.FHidden Or TypeLibTypeFlags.FDual Or TypeLibTypeFlags.FDispatchable)> _
Public Interface IDictionary
    Inherits System.Collections.IEnumerable

    ''' <summary>
    ''' set_Item, let_Item and get_Item share DispId 0, which makes Item the default member.
    ''' SpecialName marks them as property accessors, with set and let matching COM's by-reference
    ''' and by-value puts.
    ''' </summary>
    <SpecialName(), DispId(0)> Sub set_Item(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object, <[In](), MarshalAs(UnmanagedType.Struct)> ByRef pRetItem As Object)
    <SpecialName(), DispId(0)> Sub let_Item(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object, <[In](), MarshalAs(UnmanagedType.Struct)> ByRef pRetItem As Object)
    <SpecialName(), DispId(0)> Function get_Item(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object) As <MarshalAs(UnmanagedType.Struct)> Object

    <DispId(1)> Sub Add(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object, <[In](), MarshalAs(UnmanagedType.Struct)> ByRef Item As Object)
    <DispId(2)> ReadOnly Property Count() As Integer
    <DispId(3)> Function Exists(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object) As Boolean
    <DispId(4)> Function Items() As <MarshalAs(UnmanagedType.Struct)> Object
    <SpecialName(), DispId(5)> Sub let_Key(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object, <[In](), MarshalAs(UnmanagedType.Struct)> ByRef NewKey As Object)
    <DispId(6)> Function Keys() As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(7)> Sub Remove(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object)
    <DispId(8)> Sub RemoveAll()
    <DispId(9)> Property CompareMode() As CompareMethod

    ''' <summary>
    ''' DispId -4 is the standard COM enumerator ID. The custom marshaler wraps the returned COM
    ''' enumerator as an IEnumerator, and Shadows hides the inherited IEnumerable member.
    ''' </summary>
    <DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)> _
    Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

    <SpecialName(), DispId(10), TypeLibFunc(TypeLibFuncFlags.FHidden)> _
    Function get_HashVal(<[In](), MarshalAs(UnmanagedType.Struct)> ByRef Key As Object) As <MarshalAs(UnmanagedType.Struct)> Object

End Interface

End Namespace
