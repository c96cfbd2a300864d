' Declares a COM drive collection for .NET callers with just an enumerator and Count, so callers
' reach drives by iterating with For Each over the bridged enumerator.
Imports System.Runtime.InteropServices

Namespace Scripting
'
'   DriveCollection
'
<ComImport()> _
<Guid("C7C3F5A1-88A3-11D0-ABCB-00A0C90FFFC0")> _
<TypeLibType(TypeLibTypeFlags.FHidden Or TypeLibTypeFlags.FDual Or TypeLibTypeFlags.FNonExtensible Or TypeLibTypeFlags.FDispatchable)> _
Public Interface IDriveCollection
    Inherits System.Collections.IEnumerable

    ''' <summary>
    ''' Declaration order fixes the vtable slot, so GetEnumerator must stay before Count.
    ''' </summary>
    <DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted Or TypeLibFuncFlags.FHidden)> _
    Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

    <DispId(1)> ReadOnly Property Count() As Integer

End Interface				 ' DriveCollection

End Namespace
