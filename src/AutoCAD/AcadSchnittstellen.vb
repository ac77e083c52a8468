' Declares early-bound COM interop interfaces for a CAD application's object model: the document,
' menu-group and selection-set collections, layers, model and paper space, tables, user coordinate
' systems, the utility prompts, and application events. Each interface is bound to its COM
' counterpart by Guid, and each member by DispId. MarshalAs Struct sends and receives values as
' VARIANTs, BStr as BSTR strings, and Interface as COM interface pointers. The collection
' interfaces inherit IEnumerable and mark Item as the default member, so callers can use For Each
' and indexer syntax. A source interface is paired with delegates so that .NET code can subscribe
' to server events.
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace AutoCAD

''' <summary>
''' The Item call uses DispId 0, the standard dispatch id for a default value, and it matches
''' DefaultMember("Item"), so docs(x) in VB calls Item.
''' </summary>
<ComImport, 
 DefaultMember("Item"), 
 Guid("9A7C0FAB-9E46-46CD-8902-0BDEA01A36BB")> 
Public Interface IAcadDocuments
    Inherits IEnumerable
    ''' <summary>
    ''' Index is typed Object and passed as a VARIANT, so the server, not this declaration, decides
    ''' how it reads the caller's value.
    ''' </summary>
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadDocument
    <DispId(1610743810)> ReadOnly Property Count As Integer
    ''' <summary>
    ''' If TemplateName is left out, an empty VARIANT is sent, not an empty string.
    ''' </summary>
    <DispId(1610743812)> Function Add(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal TemplateName As Object = Nothing) As <MarshalAs(UnmanagedType.Interface)> AcadDocument
    <DispId(1610743813)> Function Open(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal [ReadOnly] As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Password As Object = Nothing) As <MarshalAs(UnmanagedType.Interface)> AcadDocument
End Interface

''' <summary>
''' IAcadLayer inherits IAcadObject, so a layer exposes the Delete member declared there as well.
''' </summary>
<ComImport, 
 Guid("57AF73EB-E4F8-407F-962F-63F6FB66CBAF")> 
Public Interface IAcadLayer
    Inherits IAcadObject
    <DispId(2)> Property Freeze As Boolean
    <DispId(3)> Property LayerOn As Boolean
    <DispId(5)> Property Lock As Boolean
    <DispId(6)> Property Name As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, 
 Guid("1C961A07-C265-4744-B499-515801B85FE5")> 
Public Interface IAcadMenuGroup
    <DispId(1610743810)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, 
 Guid("97E62B39-098C-4E25-B69D-986159993494"), 
 DefaultMember("Item")> 
Public Interface IAcadMenuGroups
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadMenuGroup
    <DispId(1610743810)> ReadOnly Property Count As Integer
End Interface

<ComImport, 
 Guid("BBAD539B-B7E5-498B-8CC3-04920121C717"), 
 DefaultMember("Item")> 
Public Interface IAcadModelSpace
    Inherits IAcadBlock
    ''' <summary>
    ''' Shadows hides the Item inherited from IAcadBlock and keeps DispId 0, so indexing model space
    ''' returns AcadEntity.
    ''' </summary>
    <DispId(0)> Shadows Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
    ''' <summary>
    ''' ObjectList goes in as one VARIANT, and the result comes back as an untyped Object, so
    ''' callers must cast what they receive.
    ''' </summary>
    <DispId(1566)> Function AddRegion(<[In], MarshalAs(UnmanagedType.Struct)> ByVal ObjectList As Object) As <MarshalAs(UnmanagedType.Struct)> Object
    ''' <summary>
    ''' InsertionPoint is an untyped VARIANT, while the row and column counts and sizes are plain
    ''' Integer and Double values passed by value.
    ''' </summary>
    <DispId(1595)> Function AddTable(<[In], MarshalAs(UnmanagedType.Struct)> ByVal InsertionPoint As Object, <[In]> ByVal NumRows As Integer, <[In]> ByVal NumColumns As Integer, <[In]> ByVal RowHeight As Double, <[In]> ByVal ColWidth As Double) As <MarshalAs(UnmanagedType.Interface)> AcadTable
End Interface

<ComImport, 
 Guid("F0CB0EF7-C052-4EE4-B4E4-9AA2EA21B960")> 
Public Interface IAcadObject
    <DispId(1028)> Sub Delete()
End Interface

<ComImport, 
 DefaultMember("Item"), 
 Guid("95F5076A-E479-430F-AABF-6807A4ECE050")> 
Public Interface IAcadPaperSpace
    Inherits IAcadBlock
    ''' <summary>
    ''' As in model space, Shadows gives paper space its own Item on DispId 0, returning AcadEntity.
    ''' </summary>
    <DispId(0)> Shadows Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
End Interface

<ComImport, 
 DefaultMember("Item"), 
 Guid("7D30B45E-7343-4ECB-9AC2-A9F66090CBB9")> 
Public Interface IAcadSelectionSet
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
    <DispId(2)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' Every argument after Mode is an optional VARIANT, and any omitted one is passed as Nothing
    ''' (an empty VARIANT).
    ''' </summary>
    <DispId(10)> Sub [Select](<[In]> ByVal Mode As AcSelect, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point1 As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point2 As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal FilterType As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal FilterData As Object = Nothing)
    ''' <summary>
    ''' FilterType and FilterData form a pair of VARIANTs, with the same meaning as the last two
    ''' arguments of Select.
    ''' </summary>
    <DispId(13)> Sub SelectOnScreen(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal FilterType As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal FilterData As Object)
    ''' <summary>
    ''' IAcadSelectionSet does not inherit IAcadObject, so this Delete has its own DispId, 14,
    ''' rather than 1028.
    ''' </summary>
    <DispId(14)> Sub Delete()
End Interface

<ComImport, 
 DefaultMember("Item"), 
 Guid("C660774A-07A2-41F6-8BF8-28038A1745B2")> 
Public Interface IAcadSelectionSets
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadSelectionSet
    <DispId(1)> ReadOnly Property Count As Integer
    ''' <summary>
    ''' The new set's name is sent as a BSTR, and the returned set can later be looked up through
    ''' Item.
    ''' </summary>
    <DispId(2)> Function Add(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String) As <MarshalAs(UnmanagedType.Interface)> AcadSelectionSet
End Interface

<ComImport, Guid("3DB8D511-D8FE-489F-9DDE-8014C2181874")> 
Public Interface IAcadTable
    Inherits IAcadEntity
    <DispId(1947)> Sub SetCellDataType(<[In]> ByVal row As Integer, <[In]> ByVal col As Integer, ByVal dataType As AcValueDataType, ByVal unitType As AcValueUnitType)
    ''' <summary>
    ''' Because val is marshalled as a VARIANT, the Object's runtime type decides the VARIANT type
    ''' the cell receives.
    ''' </summary>
    <DispId(1951)> Sub SetCellValue(<[In]> ByVal row As Integer, <[In]> ByVal col As Integer, <MarshalAs(UnmanagedType.Struct)> ByVal val As Object)
End Interface

<ComImport, 
 Guid("7FF32521-BB50-404B-A40A-3DBA629524F3")> 
Public Interface IAcadUCS
    Inherits IAcadObject
    ''' <summary>
    ''' Origin and the two axis vectors are untyped VARIANT Objects, so callers supply and cast the
    ''' server's representation themselves.
    ''' </summary>
    <DispId(2)> Property Origin As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(3)> Property XVector As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(4)> Property YVector As <MarshalAs(UnmanagedType.Struct)> Object
End Interface

<ComImport, 
 Guid("1F0D1653-7F4E-4020-9F78-719E0A6520DE")> 
Public Interface IAcadUtility
    ''' <summary>
    ''' Prompt is typed Object, not String, so omitting it passes Nothing (an empty VARIANT) rather
    ''' than an empty string.
    ''' </summary>
    <DispId(1610743822)> Function GetDistance(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal Point As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal Prompt As Object) As Double
    ''' <summary>
    ''' GetPoint returns its result as a VARIANT Object, not a typed point, and both inputs default
    ''' to empty VARIANTs.
    ''' </summary>
    <DispId(1610743824)> Function GetPoint(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Prompt As Object = Nothing) As <MarshalAs(UnmanagedType.Struct)> Object
    ''' <summary>
    ''' Message is a required BSTR string, unlike the optional VARIANT Prompt arguments of
    ''' GetDistance and GetPoint.
    ''' </summary>
    <DispId(1610743828)> Sub Prompt(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Message As String)
End Interface

''' <summary>
''' As a pure IDispatch source interface, the server invokes these sinks by DispId alone, so the ids
''' 18, 16 and 24 matter and declaration order does not.
''' </summary>
<ComImport, 
 Guid("4DAEDB1C-4E20-4230-87A7-82A21ADCDA11"), 
 InterfaceType(ComInterfaceType.InterfaceIsIDispatch)> 
Public Interface _DAcadApplicationEvents
    <DispId(18)> Sub EndCommand(<[In], MarshalAs(UnmanagedType.BStr)> ByVal CommandName As String)
    <DispId(16)> Sub EndLisp()
    <DispId(24)> Sub LispCancelled()
End Interface

''' <summary>
''' Takes no arguments, matching the EndLisp sink declared on the source interface.
''' </summary>
Public Delegate Sub _DAcadApplicationEvents_EndLispEventHandler()

''' <summary>
''' ComEventInterface connects these .NET events to the dispatch source interface, so AddHandler
''' subscribes a delegate to the matching server callback.
''' </summary>
<ComImport,
  ComEventInterface(GetType(_DAcadApplicationEvents), GetType(_DAcadApplicationEvents))>
Public Interface _DAcadApplicationEvents_Event
    Event EndCommand As _DAcadApplicationEvents_EndCommandEventHandler
    Event EndLisp As _DAcadApplicationEvents_EndLispEventHandler
    Event LispCancelled As _DAcadApplicationEvents_LispCancelledEventHandler
End Interface

''' <summary>
''' Has no parameters, matching the LispCancelled sink.
''' </summary>
Public Delegate Sub _DAcadApplicationEvents_LispCancelledEventHandler()

End Namespace
