' Declares the document collection contract in the BricscadApp namespace under its own Guid, while
' reusing the member DispIds of the AutoCAD declaration. Callers get indexed access and For Each
' enumeration, along with Add and Open returning AcadDocument.
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace BricscadApp

    <ComImport(), Guid("CFFD1390-466A-49D9-9EE0-1884E930DFF9"), DefaultMember("Item")> _
    Public Interface IAcadDocuments
        Inherits IEnumerable

        ''' <summary>
        ''' Item carries DispId 0 to match DefaultMember("Item"), so the collection can be indexed
        ''' directly in VB.
        ''' </summary>
        <DispId(0)> _
        Function Item(<[In](), MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadDocument

        <DispId(1610743810)> _
        ReadOnly Property Count() As Integer

        ''' <summary>
        ''' If TemplateName is omitted, an empty VARIANT is passed.
        ''' </summary>
        <DispId(1610743812)> _
        Function Add(<[In](), [Optional](), MarshalAs(UnmanagedType.Struct)> Optional ByVal TemplateName As Object = Nothing) As <MarshalAs(UnmanagedType.Interface)> AcadDocument

        ''' <summary>
        ''' ReadOnly and Password are optional VARIANTs. When left out, they pass Nothing (an empty
        ''' VARIANT), not False or an empty string.
        ''' </summary>
        <DispId(1610743813)> _
        Function Open(<[In](), MarshalAs(UnmanagedType.BStr)> _
                      ByVal Name As String, <[In](), [Optional](), MarshalAs(UnmanagedType.Struct)> Optional ByVal [ReadOnly] As Object = Nothing, <[In](), [Optional](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Password As Object = Nothing) As <MarshalAs(UnmanagedType.Interface)> AcadDocument

    End Interface

End Namespace
