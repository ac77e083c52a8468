Imports System.Runtime.InteropServices

Namespace BricscadApp

    ''' <summary>
    ''' The Guid must equal the interface ID the host registers.
    ''' </summary>
    <ComImport(), Guid("D48F17B7-773E-4238-A6C6-B2BBEBAA9A1E")> _
    Public Interface IAcadApplication

        ''' <summary>
        ''' Each DispId must match the dispatch ID the host gives that member, and declaration order
        ''' sets each member's slot in the interface's call table, so inserting or reordering
        ''' members shifts every later call.
        ''' </summary>
        <DispId(1)> _
        Property Visible As Boolean

        <DispId(3)> _
        ReadOnly Property Caption As <MarshalAs(UnmanagedType.BStr)> String

        <DispId(4)> _
        ReadOnly Property Application As <MarshalAs(UnmanagedType.Interface)> AcadApplication

        ''' <summary>
        ''' Besides Visible, only ActiveDocument has a setter, so assigning it invokes the host's
        ''' property-put for dispatch ID 5.
        ''' </summary>
        <DispId(5)> _
        Property ActiveDocument As <MarshalAs(UnmanagedType.Interface)> AcadDocument

        <DispId(24)> _
        Sub Update()

        <DispId(28)> _
        ReadOnly Property MenuGroups() As <MarshalAs(UnmanagedType.Interface)> AcadMenuGroups

        <DispId(32)> _
        ReadOnly Property Documents() As <MarshalAs(UnmanagedType.Interface)> AcadDocuments

        <DispId(43)> _
        Sub ZoomPrevious()

    End Interface

End Namespace
