' Declares COM interop views of a Word column collection and a single column, matched to the COM
' types by their fixed GUIDs; the collection is enumerable and indexed by integer, and each column
' exposes a read-write width.
Imports Neptune_Crane
Namespace Global.Microsoft.Office.Interop.Word


    <System.Runtime.InteropServices.TypeIdentifier()> _
    <System.Runtime.InteropServices.ComImportAttribute()> _
    <System.Runtime.InteropServices.Guid("0002094B-0000-0000-C000-000000000046")> _
        Public Interface Columns
        Inherits System.Collections.IEnumerable


        ''' <summary>
        ''' Dispatch ID 0 makes Item the default member, so indexing a Columns value calls it.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(0)> _
        Default ReadOnly Property Item(<System.Runtime.InteropServices.In()> ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Column
    End Interface

    <System.Runtime.InteropServices.TypeIdentifier()> _
    <System.Runtime.InteropServices.ComImportAttribute()> _
    <System.Runtime.InteropServices.Guid("0002094F-0000-0000-C000-000000000046")> _
    Public Interface Column

        <System.Runtime.InteropServices.DispId(3)> _
        Property Width() As Single

    End Interface
End Namespace
