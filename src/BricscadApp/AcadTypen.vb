Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace BricscadApp

''' <summary>
''' The coclass interface: the host's application object is reached through it, with its events.
''' </summary>
<ComImport, Guid("889204C6-4CFC-4A55-A717-8F065FFB7EED")>
Public Interface AcadApplication
    Inherits IAcadApplication, _DAcadApplicationEvents_Event
End Interface

''' <summary>
''' Mirrors BricscadApp._DAcadApplicationEvents.EndCommand and is a different type from the AutoCAD
''' delegate of the same name, so handlers must be typed for this namespace.
''' </summary>
Public Delegate Sub _DAcadApplicationEvents_EndCommandEventHandler(<[In], MarshalAs(UnmanagedType.BStr)> ByVal CommandName As String)

''' <summary>
''' Members mix namespaces: model space, paper space, blocks, layers, UCSs and the two enums come
''' from BricscadDb, while SelectionSets, Utility and Wblock's argument use BricscadApp types. Each
''' value must therefore come from the matching namespace.
''' </summary>
<ComImport, Guid("2DC3DA88-CCF2-4E4A-9139-781388F07D40")>
Public Interface IAcadDocument
    <DispId(2)> ReadOnly Property ModelSpace As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadModelSpace
    <DispId(3)> ReadOnly Property PaperSpace As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadPaperSpace
    <DispId(4)> ReadOnly Property Blocks As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadBlocks
    <DispId(9)> ReadOnly Property Layers As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadLayers
    <DispId(15)> ReadOnly Property UserCoordinateSystems As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadUCSs
    <DispId(19)> ReadOnly Property SelectionSets As <MarshalAs(UnmanagedType.Interface)> AcadSelectionSets
    ''' <summary>
    ''' ActiveLayer takes and returns a BricscadDb.AcadLayer, so a layer from Layers.Item can be
    ''' assigned directly but one from the AutoCAD namespace cannot.
    ''' </summary>
    <DispId(22)> Property ActiveLayer As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadLayer
    <DispId(29)> Property ActiveUCS As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadUCS
    <DispId(32)> Property ActiveSpace As BricscadDb.AcActiveSpace
    <DispId(35)> Property MSpace As Boolean
    <DispId(36)> ReadOnly Property Utility As <MarshalAs(UnmanagedType.Interface)> AcadUtility
    <DispId(50)> Sub Regen(<[In]> ByVal WhichViewports As BricscadDb.AcRegenType)
    ''' <summary>
    ''' Wblock takes BricscadApp.AcadSelectionSet, which is the type that SelectionSets.Add returns
    ''' here.
    ''' </summary>
    <DispId(54)> Sub Wblock(<[In], MarshalAs(UnmanagedType.BStr)> ByVal FileName As String, <[In], MarshalAs(UnmanagedType.Interface)> ByVal SelectionSet As AcadSelectionSet)
    <DispId(57)> Function GetVariable(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String) As <MarshalAs(UnmanagedType.Struct)> Object
    ''' <summary>
    ''' The boxed type of Value decides the VARIANT type: a Double 2.5 arrives as VT_R8 and an
    ''' Integer 2 as VT_I4.
    ''' </summary>
    <DispId(58)> Sub SetVariable(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String, <[In], MarshalAs(UnmanagedType.Struct)> ByVal Value As Object)
    <DispId(65)> Sub SendCommand(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Command As String)
End Interface

''' <summary>
''' Adds only a Guid to IAcadDocument. The runtime calls QueryInterface with that Guid when a
''' returned object is cast to this type.
''' </summary>
<ComImport, Guid("CA22E9C6-81A4-474D-9AE1-C9E70C71BB29")>
Public Interface AcadDocument
    Inherits IAcadDocument
End Interface

<ComImport, Guid("B69BAF9F-FBE9-4821-BEFD-BC5D166C4289")>
Public Interface AcadDocuments
    Inherits IAcadDocuments
End Interface

<ComImport, Guid("9410A0DA-F24D-4A79-8D53-82C1563A1DAE")>
Public Interface AcadMenuGroup
    Inherits IAcadMenuGroup
End Interface

<ComImport, Guid("81832C52-013C-41FB-A1EE-B42AC76DB219")>
Public Interface AcadMenuGroups
    Inherits IAcadMenuGroups
End Interface

<ComImport, Guid("D8161B2D-B4B2-4F82-A7D2-FB3F02102C82")>
Public Interface AcadSelectionSet
    Inherits IAcadSelectionSet
End Interface

<ComImport, Guid("C7099A99-A2A5-42C3-BAD4-97CB2C348F6A")>
Public Interface AcadSelectionSets
    Inherits IAcadSelectionSets
End Interface

<ComImport, Guid("36B1B24E-B34F-4D27-BA73-AC58EF4EB082")>
Public Interface AcadUtility
    Inherits IAcadUtility
End Interface

<ComImport, 
 Guid("A17B511C-B6AF-4913-A5E4-9A0797846BE4")> 
Public Interface IAcadMenuGroup
    <DispId(1610743810)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, 
 Guid("BD76A013-EF6A-4D43-A57F-42141EDB7B80"), 
 DefaultMember("Item")> 
Public Interface IAcadMenuGroups
    Inherits IEnumerable
    ''' <summary>
    ''' Item takes a boxed VARIANT index and returns AcadMenuGroup, whose only declared member is
    ''' the read-only Name.
    ''' </summary>
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadMenuGroup
    <DispId(1610743810)> ReadOnly Property Count As Integer
End Interface

<ComImport, 
 DefaultMember("Item"), 
 Guid("270E5C6F-E200-4BD8-8E7B-523E5C4CFB15")> 
Public Interface IAcadSelectionSet
    Inherits IEnumerable
    ''' <summary>
    ''' Items come back as BricscadDb.AcadEntity, the same type that model space returns, so
    ''' selected entities and model-space entities can be handled by one code path.
    ''' </summary>
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> BricscadDb.AcadEntity
    <DispId(2)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' Mode is the BricscadDb AcSelect enum. The four trailing VARIANTs default to Nothing and can
    ''' be left out.
    ''' </summary>
    <DispId(10)> Sub [Select](<[In]> ByVal Mode As BricscadDb.AcSelect, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point1 As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point2 As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal FilterType As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal FilterData As Object = Nothing)
    <DispId(13)> Sub SelectOnScreen(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal FilterType As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal FilterData As Object)
    <DispId(14)> Sub Delete()
End Interface

<ComImport, 
 DefaultMember("Item"), 
 Guid("C1655E16-9A90-4045-BC6D-58EBB95C3FFB")> 
Public Interface IAcadSelectionSets
    Inherits IEnumerable
    ''' <summary>
    ''' Item and Add both return BricscadApp.AcadSelectionSet, and Add takes the set's name as a
    ''' BSTR.
    ''' </summary>
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadSelectionSet
    <DispId(1)> ReadOnly Property Count As Integer
    ''' <summary>
    ''' The returned set has the type used by Select, SelectOnScreen and this namespace's
    ''' IAcadDocument.Wblock.
    ''' </summary>
    <DispId(2)> Function Add(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String) As <MarshalAs(UnmanagedType.Interface)> AcadSelectionSet
End Interface

<ComImport, 
 Guid("3CBA5926-1C64-4B88-94D4-3962E74E3C5F")> 
Public Interface IAcadUtility
    ''' <summary>
    ''' GetDistance returns a plain Double, while GetPoint below returns a VARIANT boxed as Object
    ''' that must be cast before use.
    ''' </summary>
    <DispId(1610743822)> Function GetDistance(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal Point As Object, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> ByVal Prompt As Object) As Double
    <DispId(1610743824)> Function GetPoint(<[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Point As Object = Nothing, <[In], [Optional], MarshalAs(UnmanagedType.Struct)> Optional ByVal Prompt As Object = Nothing) As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(1610743828)> Sub Prompt(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Message As String)
End Interface

''' <summary>
''' BricscadApp's own event source interface, with its own Guid. Handlers wired through
''' _DAcadApplicationEvents_Event below arrive by these DispIds.
''' </summary>
<ComImport, 
 Guid("1C1AB357-E9EA-4F99-80BC-7E9E119140ED"), 
 InterfaceType(ComInterfaceType.InterfaceIsIDispatch)> 
Public Interface _DAcadApplicationEvents
    <DispId(18)> Sub EndCommand(<[In], MarshalAs(UnmanagedType.BStr)> ByVal CommandName As String)
    <DispId(16)> Sub EndLisp()
    <DispId(24)> Sub LispCancelled()
End Interface

Public Delegate Sub _DAcadApplicationEvents_EndLispEventHandler()

''' <summary>
''' ComEventInterface ties these events to BricscadApp._DAcadApplicationEvents. AcadApplication at
''' the top of this file inherits this interface, and that is how handlers reach the application
''' object.
''' </summary>
<ComImport,
  ComEventInterface(GetType(_DAcadApplicationEvents), GetType(_DAcadApplicationEvents))>
Public Interface _DAcadApplicationEvents_Event
    Event EndCommand As _DAcadApplicationEvents_EndCommandEventHandler
    Event EndLisp As _DAcadApplicationEvents_EndLispEventHandler
    Event LispCancelled As _DAcadApplicationEvents_LispCancelledEventHandler
End Interface

''' <summary>
''' Takes no parameters, like LispCancelled on the source interface, so the two signatures match.
''' </summary>
Public Delegate Sub _DAcadApplicationEvents_LispCancelledEventHandler()

End Namespace
