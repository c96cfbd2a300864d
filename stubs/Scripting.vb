' Stand-in for the Scripting runtime, a Windows COM library that cannot be had here: a
' FileSystemObject whose drives are read from System.IO.DriveInfo, with only the members that
' DrareRen.Licenser calls. The ProgId lets CreateObject find it.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    Public Enum DriveTypeConst
        Fixed = 2
    End Enum

    <ProgId("Scripting.FileSystemObject")> _
    Public Class FileSystemObject

        Public ReadOnly Property Drives() As DriveCollection
            Get
                Return New DriveCollection()
            End Get
        End Property
    End Class

    Public Class DriveCollection
        Implements IDriveCollection

        Private ReadOnly items As New List(Of Drive)

        Public Sub New()
            For Each info As DriveInfo In DriveInfo.GetDrives()
                items.Add(New Drive(info))
            Next
        End Sub

        ''' <summary>The drive whose letter is key; there is none for an unknown letter.</summary>
        Default Public ReadOnly Property Item(ByVal key As Object) As Drive
            Get
                For Each found As Drive In items
                    If String.Equals(found.DriveLetter, CStr(key), StringComparison.OrdinalIgnoreCase) Then Return found
                Next
                Throw New ArgumentException("There is no drive " & CStr(key) & ".")
            End Get
        End Property

        Public ReadOnly Property Count() As Integer Implements IDriveCollection.Count
            Get
                Return items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IDriveCollection.GetEnumerator, IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class Drive
        Private ReadOnly info As DriveInfo

        Friend Sub New(ByVal info As DriveInfo)
            Me.info = info
        End Sub

        ''' <summary>The letter without its colon; a drive without one, such as a Unix mount point, has none.</summary>
        Public ReadOnly Property DriveLetter() As String
            Get
                If info.Name.Length > 1 AndAlso info.Name(1) = ":"c Then Return info.Name.Substring(0, 1)
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property IsReady() As Boolean
            Get
                Return info.IsReady
            End Get
        End Property

        Public ReadOnly Property TotalSize() As Long
            Get
                Return info.TotalSize
            End Get
        End Property

        ''' <summary>.NET gives no volume serial number, so none is invented here.</summary>
        Public ReadOnly Property SerialNumber() As Integer
            Get
                Throw New NotSupportedException(".NET gives no volume serial number.")
            End Get
        End Property

        ''' <summary>System.IO.DriveType counts one above DriveTypeConst from Removable on; NoRootDirectory is unknown (0).</summary>
        Public ReadOnly Property DriveType() As DriveTypeConst
            Get
                Return CType(Math.Max(info.DriveType - 1, 0), DriveTypeConst)
            End Get
        End Property
    End Class
End Namespace
