' Declares a COM file collection shaped like the drive collection: a bridged enumerator plus
' Count, so callers reach files by iterating with For Each.
Imports System.Runtime.InteropServices
Imports System
Namespace Scripting
'
'  FileCollection Class
'

<ComImport()> _
<Guid("C7C3F5A5-88A3-11D0-ABCB-00A0C90FFFC0")> _
<TypeLibType(TypeLibTypeFlags.FHidden Or TypeLibTypeFlags.FDual Or TypeLibTypeFlags.FNonExtensible Or TypeLibTypeFlags.FDispatchable)> _
Public Interface IFileCollection
    Inherits System.Collections.IEnumerable

    <TypeLibFunc(TypeLibFuncFlags.FRestricted Or TypeLibFuncFlags.FHidden), DispId(-4)> _
    Shadows Function GetEnumerator() As <MarshalAs(UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator

    ''' <summary>
    ''' Late-bound callers find Count by DispId 1, while early-bound calls use its slot after
    ''' GetEnumerator.
    ''' </summary>
    <DispId(1)> ReadOnly Property Count() As Integer

End Interface				 ' FileCollection

End Namespace
