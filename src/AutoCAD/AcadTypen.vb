Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace AutoCAD

''' <summary>
''' Declares the application object's members by DispId only. The events are not here but in
''' _DAcadApplicationEvents_Event, which AcadApplication combines with this interface.
''' </summary>
<ComImport, Guid("C5569C5A-666C-43CD-A22A-75309AB8AE9B")>
Public Interface IAcadApplication
    <DispId(1)> Property Visible As Boolean
    <DispId(3)> ReadOnly Property Caption As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' Returns AcadApplication rather than IAcadApplication, so an object reached this way also
    ''' carries the EndCommand, EndLisp and LispCancelled events.
    ''' </summary>
    <DispId(4)> ReadOnly Property Application As <MarshalAs(UnmanagedType.Interface)> AcadApplication
    ''' <summary>
    ''' Has a setter as well as a getter, and the document crosses either way as an interface
    ''' pointer.
    ''' </summary>
    <DispId(5)> Property ActiveDocument As <MarshalAs(UnmanagedType.Interface)> AcadDocument
    <DispId(24)> Sub Update()
    ''' <summary>
    ''' Both collections inherit IEnumerable and name Item as default member, so For Each walks them
    ''' and Item takes a boxed VARIANT index.
    ''' </summary>
    <DispId(28)> ReadOnly Property MenuGroups As <MarshalAs(UnmanagedType.Interface)> AcadMenuGroups
    <DispId(32)> ReadOnly Property Documents As <MarshalAs(UnmanagedType.Interface)> AcadDocuments
    <DispId(43)> Sub ZoomPrevious()
End Interface

''' <summary>
''' The coclass interface: the host's application object is reached through it, with its events.
''' </summary>
<ComImport, Guid("9DEE040D-9EDA-412E-A1EF-3C17DB77BD27")>
Public Interface AcadApplication
    Inherits IAcadApplication, _DAcadApplicationEvents_Event
End Interface

''' <summary>
''' The single String parameter, marshaled as BSTR, mirrors _DAcadApplicationEvents.EndCommand.
''' ComEventInterface pairs each event with the source method of the same name, so the two
''' signatures have to agree.
''' </summary>
Public Delegate Sub _DAcadApplicationEvents_EndCommandEventHandler(<[In], MarshalAs(UnmanagedType.BStr)> ByVal CommandName As String)

''' <summary>
''' Every typed member uses AutoCAD-namespace types, so objects from this document fit only
''' AutoCAD-namespace parameters, not BricscadDb or BricscadApp ones.
''' </summary>
<ComImport, Guid("D6216FAF-DB5E-4C70-842F-7E5E5E40EEC3")>
Public Interface IAcadDocument
    <DispId(2)> ReadOnly Property ModelSpace As <MarshalAs(UnmanagedType.Interface)> AcadModelSpace
    <DispId(3)> ReadOnly Property PaperSpace As <MarshalAs(UnmanagedType.Interface)> AcadPaperSpace
    <DispId(4)> ReadOnly Property Blocks As <MarshalAs(UnmanagedType.Interface)> AcadBlocks
    <DispId(9)> ReadOnly Property Layers As <MarshalAs(UnmanagedType.Interface)> AcadLayers
    <DispId(15)> ReadOnly Property UserCoordinateSystems As <MarshalAs(UnmanagedType.Interface)> AcadUCSs
    <DispId(19)> ReadOnly Property SelectionSets As <MarshalAs(UnmanagedType.Interface)> AcadSelectionSets
    <DispId(29)> Property ActiveUCS As <MarshalAs(UnmanagedType.Interface)> AcadUCS
    ''' <summary>
    ''' AcActiveSpace crosses as a 4-byte integer, with acPaperSpace as 0 and acModelSpace as 1.
    ''' MSpace below is a separate Boolean.
    ''' </summary>
    <DispId(32)> Property ActiveSpace As AcActiveSpace
    <DispId(35)> Property MSpace As Boolean
    <DispId(36)> ReadOnly Property Utility As <MarshalAs(UnmanagedType.Interface)> AcadUtility
    <DispId(50)> Sub Regen(<[In]> ByVal WhichViewports As AcRegenType)
    ''' <summary>
    ''' SelectionSet has the type that SelectionSets.Add returns, so a set built on this document
    ''' can be passed straight in.
    ''' </summary>
    <DispId(54)> Sub Wblock(<[In], MarshalAs(UnmanagedType.BStr)> ByVal FileName As String, <[In], MarshalAs(UnmanagedType.Interface)> ByVal SelectionSet As AcadSelectionSet)
    ''' <summary>
    ''' The result is a VARIANT boxed as Object, so its .NET type is whatever the host puts in, and
    ''' it should be converted before use.
    ''' </summary>
    <DispId(57)> Function GetVariable(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String) As <MarshalAs(UnmanagedType.Struct)> Object
    ''' <summary>
    ''' The boxed .NET type of Value fixes the VARIANT type the host receives: 1 as Integer arrives
    ''' as VT_I4, CShort(1) as VT_I2, 1.0 as VT_R8 and a String as VT_BSTR.
    ''' </summary>
    <DispId(58)> Sub SetVariable(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String, <[In], MarshalAs(UnmanagedType.Struct)> ByVal Value As Object)
    <DispId(65)> Sub SendCommand(<[In], MarshalAs(UnmanagedType.BStr)> ByVal Command As String)
End Interface

''' <summary>
''' Adds only its own Guid. Casting a returned object to this type makes the runtime call
''' QueryInterface with that Guid, so the cast works only if the host answers for it, and the AcadX
''' interfaces below work the same way.
''' </summary>
<ComImport, Guid("F3605595-F87E-4C1F-9EFD-610553E2A163")>
Public Interface AcadDocument
    Inherits IAcadDocument
End Interface

<ComImport, Guid("09CB5071-D274-4C8D-BADA-1BA1D0F2855B")>
Public Interface AcadDocuments
    Inherits IAcadDocuments
End Interface

<ComImport, Guid("140988BE-1BB1-4CD9-8AAF-4D42DFCC6928")>
Public Interface AcadObject
    Inherits IAcadObject
End Interface

''' <summary>
''' Base of the entity interfaces here. Delete comes from IAcadObject, and every entity type that
''' inherits this interface shares the members below.
''' </summary>
<ComImport, Guid("ECCFE9AE-7EEE-4F04-A3B9-01DA8184A4FD")>
Public Interface IAcadEntity
    Inherits IAcadObject
    <DispId(1024)> ReadOnly Property ObjectName As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' Layer is a BSTR string, not an AcadLayer object.
    ''' </summary>
    <DispId(1281)> Property Layer As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1293)> Sub Highlight(<[In]> ByVal HighlightFlag As Boolean)
    <DispId(1294)> Sub Update()
    ''' <summary>
    ''' Both arguments cross as VARIANTs and the declaration fixes no element type, so the caller
    ''' builds and boxes them.
    ''' </summary>
    <DispId(1295)> Sub SetXData(<[In], MarshalAs(UnmanagedType.Struct)> ByVal XDataType As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal XDataValue As Object)
End Interface

<ComImport, Guid("2EC93A51-F197-48A1-94E4-132CF119E096")>
Public Interface AcadEntity
    Inherits IAcadEntity
End Interface

<ComImport, Guid("B995553E-EEA8-4B66-B64A-A6DFD2B211A1")>
Public Interface IAcadBlockReference
    Inherits IAcadEntity
    <DispId(2)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1537)> ReadOnly Property HasAttributes As Boolean
    ''' <summary>
    ''' The attributes come back as one VARIANT boxed as Object with no declared element type, so
    ''' the caller casts it before use. HasAttributes can be read first.
    ''' </summary>
    <DispId(1540)> Function GetAttributes() As <MarshalAs(UnmanagedType.Struct)> Object
End Interface

<ComImport, Guid("23E9DDBD-93FB-4C2A-A2E2-97A31BE4D67B")>
Public Interface AcadBlockReference
    Inherits IAcadBlockReference
End Interface

<ComImport, Guid("E56E223B-F659-4D1A-B742-22B80DE128E8")>
Public Interface IAcadAttributeReference
    Inherits IAcadEntity
    <DispId(1)> Property TagString As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(2)> Property TextString As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(3)> Property MTextAttributeContent As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, Guid("6E829769-CAFC-4990-8D63-0E95798DC6AD")>
Public Interface AcadAttributeReference
    Inherits IAcadAttributeReference
End Interface

''' <summary>
''' The attribute definition inside a block: PromptString is what the user is asked.
''' </summary>
<ComImport, Guid("606BCEFD-A508-487E-ACE7-BD5A22727A09")>
Public Interface IAcadAttribute
    Inherits IAcadEntity
    ''' <summary>
    ''' TagString has DispId 1 here as it does in IAcadAttributeReference, but the two interfaces
    ''' have separate Guids, so code reading it must know which of them it holds.
    ''' </summary>
    <DispId(1)> Property TagString As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(4)> Property PromptString As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, Guid("BBB83D99-27F7-4EC6-97A5-115AC3CD503A")>
Public Interface AcadAttribute
    Inherits IAcadAttribute
End Interface

<ComImport, Guid("EE99F206-DADA-40E5-95FA-09E531252597")>
Public Interface IAcad3DSolid
    Inherits IAcadEntity
    ''' <summary>
    ''' The name is bracketed because Boolean is a Visual Basic keyword. Operation crosses as an
    ''' integer and SolidObject as an interface pointer.
    ''' </summary>
    <DispId(12)> Sub [Boolean](<[In]> ByVal Operation As AcBooleanType, <[In], MarshalAs(UnmanagedType.Interface)> ByVal SolidObject As Acad3DSolid)
End Interface

<ComImport, Guid("066339CE-96D7-442D-92A3-B18EB9A31D64")>
Public Interface Acad3DSolid
    Inherits IAcad3DSolid
End Interface

<ComImport, Guid("8D198973-7C37-4174-8A73-8D890093F6A1")>
Public Interface AcadTable
    Inherits IAcadTable
End Interface

''' <summary>
''' Inheriting IEnumerable lets For Each walk the block's entities, and Item is the default member
''' taking a boxed VARIANT index.
''' </summary>
<ComImport, Guid("7C4F5B26-CE60-49EF-AB55-C95FFD1C0B93"), DefaultMember("Item")>
Public Interface IAcadBlock
    Inherits IAcadObject, IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
    <DispId(1)> ReadOnly Property Count As Integer
    <DispId(2)> Property Name As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, Guid("63676988-6D19-425F-82E1-FD1509BCFC80")>
Public Interface AcadBlock
    Inherits IAcadBlock
End Interface

<ComImport, Guid("911B975A-129A-4F92-BE3D-1D333909743F")>
Public Interface AcadModelSpace
    Inherits IAcadModelSpace
End Interface

<ComImport, Guid("5457A00F-73E7-42F2-87F0-E385A5A758BD")>
Public Interface AcadPaperSpace
    Inherits IAcadPaperSpace
End Interface

<ComImport, Guid("76294D70-8261-4DEF-8829-880B94C28F04"), DefaultMember("Item")>
Public Interface IAcadBlocks
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadBlock
    <DispId(1)> ReadOnly Property Count As Integer
End Interface

<ComImport, Guid("B9B5D3A6-2683-44A5-A645-9484124B90F9")>
Public Interface AcadBlocks
    Inherits IAcadBlocks
End Interface

<ComImport, Guid("8C1EF480-3066-42B1-8D79-26967B7EE458")>
Public Interface AcadLayer
    Inherits IAcadLayer
End Interface

<ComImport, Guid("F9185851-14E0-4DCD-AE15-8638E869CB07"), DefaultMember("Item")>
Public Interface IAcadLayers
    Inherits IEnumerable
    ''' <summary>
    ''' Item returns AcadLayer, which exposes Freeze, LayerOn, Lock and Name from IAcadLayer and
    ''' Delete from IAcadObject.
    ''' </summary>
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadLayer
    <DispId(1)> ReadOnly Property Count As Integer
End Interface

<ComImport, Guid("AA847601-776F-43D2-B263-D303144DCC0F")>
Public Interface AcadLayers
    Inherits IAcadLayers
End Interface

<ComImport, Guid("029D8F8E-9A36-4CB3-9042-3C607F936A9C")>
Public Interface AcadMenuGroup
    Inherits IAcadMenuGroup
End Interface

<ComImport, Guid("D6D76570-4CD9-462B-8E5B-747DACCD8C4B")>
Public Interface AcadMenuGroups
    Inherits IAcadMenuGroups
End Interface

<ComImport, Guid("A8A04042-33D5-41AD-98C1-859ADA39478F")>
Public Interface AcadSelectionSet
    Inherits IAcadSelectionSet
End Interface

<ComImport, Guid("51C380D8-6AD8-4FA6-984F-202B2A9B706A")>
Public Interface AcadSelectionSets
    Inherits IAcadSelectionSets
End Interface

<ComImport, Guid("05E1F41E-7AAB-4B47-BAD8-67999B84E76C")>
Public Interface AcadUCS
    Inherits IAcadUCS
End Interface

<ComImport, Guid("EA54C4A2-1C28-4875-80F0-C6053B37EB85"), DefaultMember("Item")>
Public Interface IAcadUCSs
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadUCS
    ''' <summary>
    ''' Origin, XAxisPoint and YAxisPoint cross as VARIANTs and Name as a BSTR. The AcadUCS returned
    ''' has the type that IAcadDocument.ActiveUCS accepts.
    ''' </summary>
    <DispId(2)> Function Add(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Origin As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal XAxisPoint As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal YAxisPoint As Object, <[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String) As <MarshalAs(UnmanagedType.Interface)> AcadUCS
End Interface

<ComImport, Guid("B539A7C3-3128-43BD-9023-B18AE8588D60")>
Public Interface AcadUCSs
    Inherits IAcadUCSs
End Interface

<ComImport, Guid("11C4189F-6A72-4B1C-8A9A-1C8E2C6B80AA")>
Public Interface AcadUtility
    Inherits IAcadUtility
End Interface

Public Enum AcActiveSpace
    acPaperSpace = 0
    acModelSpace = 1
End Enum

''' <summary>
''' The numbers jump from acSelectionSetCrossing 1 to acSelectionSetPrevious 3, so pick members by
''' name rather than by arithmetic on their neighbours.
''' </summary>
Public Enum AcSelect
    acSelectionSetWindow = 0
    acSelectionSetCrossing = 1
    acSelectionSetPrevious = 3
    acSelectionSetLast = 4
    acSelectionSetAll = 5
End Enum

''' <summary>
''' acString is 4, not 3, so these numbers are not positions in the list. SetCellDataType receives
''' them as integers.
''' </summary>
Public Enum AcValueDataType
    acUnknownDataType = 0
    acLong = 1
    acDouble = 2
    acString = 4
End Enum

''' <summary>
''' A cell set to acDouble and acUnitDistance sends the integers 2 and 1 to SetCellDataType.
''' </summary>
Public Enum AcValueUnitType
    acUnitless = 0
    acUnitDistance = 1
    acUnitAngle = 2
End Enum

Public Enum AcBooleanType
    acUnion = 0
    acIntersection = 1
    acSubtraction = 2
End Enum

Public Enum AcRegenType
    acActiveViewport = 0
    acAllViewports = 1
End Enum

End Namespace
