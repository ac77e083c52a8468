Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace BricscadDb

''' <summary>
''' Adds only its own Guid to IAcadObject. A returned object is usable as this type only if the host
''' answers QueryInterface for that Guid.
''' </summary>
<ComImport, Guid("BFDC7028-3177-4582-B974-EAB784D03071")>
Public Interface AcadObject
    Inherits IAcadObject
End Interface

''' <summary>
''' Entity base for BricscadDb. BricscadApp.IAcadSelectionSet.Item and the model-space and
''' paper-space Item methods here return AcadEntity, which inherits this interface.
''' </summary>
<ComImport, Guid("8AF38D0C-25B2-4A30-9AF7-5CD058999650")>
Public Interface IAcadEntity
    Inherits IAcadObject
    <DispId(1024)> ReadOnly Property ObjectName As <MarshalAs(UnmanagedType.BStr)> String
    ''' <summary>
    ''' Layer is read and written as a BSTR string, not as an AcadLayer object.
    ''' </summary>
    <DispId(1281)> Property Layer As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1293)> Sub Highlight(<[In]> ByVal HighlightFlag As Boolean)
    <DispId(1294)> Sub Update()
    ''' <summary>
    ''' XDataType and XDataValue both cross as VARIANTs with no declared element type, so the caller
    ''' builds and boxes them.
    ''' </summary>
    <DispId(1295)> Sub SetXData(<[In], MarshalAs(UnmanagedType.Struct)> ByVal XDataType As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal XDataValue As Object)
End Interface

<ComImport, Guid("EF4DCDA5-7480-426E-98FD-652D9CE02302")>
Public Interface AcadEntity
    Inherits IAcadEntity
End Interface

<ComImport, Guid("F979A85B-5639-4D11-B1A7-5D53496030B8")>
Public Interface IAcadBlockReference
    Inherits IAcadEntity
    <DispId(2)> ReadOnly Property Name As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(1537)> ReadOnly Property HasAttributes As Boolean
    ''' <summary>
    ''' One VARIANT boxed as Object comes back. The declaration fixes no element type, so cast it
    ''' before use, and read HasAttributes first if needed.
    ''' </summary>
    <DispId(1540)> Function GetAttributes() As <MarshalAs(UnmanagedType.Struct)> Object
End Interface

<ComImport, Guid("364117E7-1BA2-4923-901B-3FF1ED821793")>
Public Interface AcadBlockReference
    Inherits IAcadBlockReference
End Interface

<ComImport, Guid("3541B2F6-41DB-4BB0-8E91-F976EF49DAEC")>
Public Interface IAcadAttributeReference
    Inherits IAcadEntity
    ''' <summary>
    ''' TagString, TextString and MTextAttributeContent are separate BSTR properties, DispIds 1 to
    ''' 3, each with a setter.
    ''' </summary>
    <DispId(1)> Property TagString As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(2)> Property TextString As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(3)> Property MTextAttributeContent As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, Guid("7944369A-C5CA-4C8D-85D9-B22FD30E93A5")>
Public Interface AcadAttributeReference
    Inherits IAcadAttributeReference
End Interface

''' <summary>
''' The attribute definition inside a block: PromptString is what the user is asked.
''' </summary>
<ComImport, Guid("41A4AC86-4E5D-4683-B9BB-FF9971004725")>
Public Interface IAcadAttribute
    Inherits IAcadEntity
    ''' <summary>
    ''' Shares DispId 1 with IAcadAttributeReference.TagString, yet the interfaces have separate
    ''' Guids, so a definition and a reference are different types.
    ''' </summary>
    <DispId(1)> Property TagString As <MarshalAs(UnmanagedType.BStr)> String
    <DispId(4)> Property PromptString As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, Guid("63248687-5EAA-4EAC-B91B-0882845A6C34")>
Public Interface AcadAttribute
    Inherits IAcadAttribute
End Interface

<ComImport, Guid("F658A904-F4FD-4D93-8C35-FF56652BEA59")>
Public Interface IAcad3DSolid
    Inherits IAcadEntity
    ''' <summary>
    ''' The name is bracketed because Boolean is a Visual Basic keyword. SolidObject must be a
    ''' BricscadDb.Acad3DSolid, not the AutoCAD type.
    ''' </summary>
    <DispId(12)> Sub [Boolean](<[In]> ByVal Operation As AcBooleanType, <[In], MarshalAs(UnmanagedType.Interface)> ByVal SolidObject As Acad3DSolid)
End Interface

<ComImport, Guid("F80C5CE4-1A4C-48C1-A786-9ED0A7AA6A43")>
Public Interface Acad3DSolid
    Inherits IAcad3DSolid
End Interface

''' <summary>
''' Wraps the IAcadTable declared further down this file, and IAcadModelSpace.AddTable returns this
''' type.
''' </summary>
<ComImport, Guid("28B86563-B4FB-4B72-9135-C2B29BDF4D37")>
Public Interface AcadTable
    Inherits IAcadTable
End Interface

''' <summary>
''' Inherits IAcadObject for Delete and IEnumerable for For Each. Item, the default member, takes a
''' boxed VARIANT index, and Count gives the number of entities.
''' </summary>
<ComImport, Guid("E372BAA7-F913-4A2D-B87D-591AC51310F8"), DefaultMember("Item")>
Public Interface IAcadBlock
    Inherits IAcadObject, IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
    <DispId(1)> ReadOnly Property Count As Integer
    <DispId(2)> Property Name As <MarshalAs(UnmanagedType.BStr)> String
End Interface

<ComImport, Guid("3D2FB896-56D3-436D-97B1-F97470775D9B")>
Public Interface AcadBlock
    Inherits IAcadBlock
End Interface

<ComImport, Guid("280D4472-8F7A-4486-AB1A-6C525CF83231")>
Public Interface AcadModelSpace
    Inherits IAcadModelSpace
End Interface

<ComImport, Guid("1D7C5ACA-E535-45DB-B595-756B4E99EE21")>
Public Interface AcadPaperSpace
    Inherits IAcadPaperSpace
End Interface

<ComImport, Guid("0B147FD7-BB6D-42E8-8B75-BBBC60304F98"), DefaultMember("Item")>
Public Interface IAcadBlocks
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadBlock
    <DispId(1)> ReadOnly Property Count As Integer
End Interface

<ComImport, Guid("C123FDC6-E649-46F6-A9A9-CBA0480F0446")>
Public Interface AcadBlocks
    Inherits IAcadBlocks
End Interface

<ComImport, Guid("6BD8B0DD-DCCC-44AD-9EA0-6F3798A4128A")>
Public Interface AcadLayer
    Inherits IAcadLayer
End Interface

<ComImport, Guid("972BFBDD-A923-46F6-801A-A1F13B2F354C"), DefaultMember("Item")>
Public Interface IAcadLayers
    Inherits IEnumerable
    ''' <summary>
    ''' Item returns AcadLayer, which gives Freeze, LayerOn, Lock and Name plus Delete.
    ''' </summary>
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadLayer
    <DispId(1)> ReadOnly Property Count As Integer
End Interface

<ComImport, Guid("C8D96A58-1030-4364-88AC-269721A212F6")>
Public Interface AcadLayers
    Inherits IAcadLayers
End Interface

<ComImport, Guid("C6590AF4-A21C-41A5-B9E7-77E273959581")>
Public Interface AcadUCS
    Inherits IAcadUCS
End Interface

<ComImport, Guid("D299A1AD-C9E9-4717-A252-720DB40B71E3"), DefaultMember("Item")>
Public Interface IAcadUCSs
    Inherits IEnumerable
    <DispId(0)> Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadUCS
    ''' <summary>
    ''' Origin, XAxisPoint and YAxisPoint cross as VARIANTs and Name as a BSTR. The result is the
    ''' AcadUCS type that BricscadApp's ActiveUCS accepts.
    ''' </summary>
    <DispId(2)> Function Add(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Origin As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal XAxisPoint As Object, <[In], MarshalAs(UnmanagedType.Struct)> ByVal YAxisPoint As Object, <[In], MarshalAs(UnmanagedType.BStr)> ByVal Name As String) As <MarshalAs(UnmanagedType.Interface)> AcadUCS
End Interface

<ComImport, Guid("C8606EB4-434F-4A1F-B902-9B5C23587ED0")>
Public Interface AcadUCSs
    Inherits IAcadUCSs
End Interface

''' <summary>
''' Used by BricscadApp.IAcadDocument.ActiveSpace and passed as a 4-byte integer: acPaperSpace is 0
''' and acModelSpace is 1.
''' </summary>
Public Enum AcActiveSpace
    acPaperSpace = 0
    acModelSpace = 1
End Enum

''' <summary>
''' Used by BricscadApp.IAcadSelectionSet.Select. The numbers skip from 1 to 3, so choose members by
''' name.
''' </summary>
Public Enum AcSelect
    acSelectionSetWindow = 0
    acSelectionSetCrossing = 1
    acSelectionSetPrevious = 3
    acSelectionSetLast = 4
    acSelectionSetAll = 5
End Enum

''' <summary>
''' Passed as an integer to IAcadTable.SetCellDataType, and acString is 4. For example, acDouble
''' with acUnitAngle sends 2 and 2.
''' </summary>
Public Enum AcValueDataType
    acUnknownDataType = 0
    acLong = 1
    acDouble = 2
    acString = 4
End Enum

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

''' <summary>
''' Root of the object interfaces here: entities, layers, blocks and UCSs all inherit its Delete,
''' DispId 1028.
''' </summary>
<ComImport, 
 Guid("C54CEB66-26E6-458F-970E-76A6B88280FD")> 
Public Interface IAcadObject
    <DispId(1028)> Sub Delete()
End Interface

<ComImport, 
 Guid("7BAC8B89-5AE3-4C64-99B1-946EBEFF4015")> 
Public Interface IAcadLayer
    Inherits IAcadObject
    <DispId(2)> Property Freeze As Boolean
    <DispId(3)> Property LayerOn As Boolean
    <DispId(5)> Property Lock As Boolean
    <DispId(6)> Property Name As <MarshalAs(UnmanagedType.BStr)> String
End Interface

''' <summary>
''' Shadows Item from IAcadBlock with an identical signature and return type at DispId 0, and adds
''' AddRegion and AddTable.
''' </summary>
<ComImport, 
 Guid("0FFE4C71-B719-4DB4-ACF5-E25E86D7901C"), 
 DefaultMember("Item")> 
Public Interface IAcadModelSpace
    Inherits IAcadBlock
    <DispId(0)> Shadows Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
    ''' <summary>
    ''' No element types are declared for ObjectList or the returned Object, so both ends convert
    ''' them by hand.
    ''' </summary>
    <DispId(1566)> Function AddRegion(<[In], MarshalAs(UnmanagedType.Struct)> ByVal ObjectList As Object) As <MarshalAs(UnmanagedType.Struct)> Object
    ''' <summary>
    ''' InsertionPoint is a VARIANT, the row and column counts are Integers and the sizes are
    ''' Doubles. For example, AddTable(pt, 3, 2, 1.0, 5.0) asks for 3 rows and 2 columns with row
    ''' height 1.0 and column width 5.0 and returns an AcadTable.
    ''' </summary>
    <DispId(1595)> Function AddTable(<[In], MarshalAs(UnmanagedType.Struct)> ByVal InsertionPoint As Object, <[In]> ByVal NumRows As Integer, <[In]> ByVal NumColumns As Integer, <[In]> ByVal RowHeight As Double, <[In]> ByVal ColWidth As Double) As <MarshalAs(UnmanagedType.Interface)> AcadTable
End Interface

<ComImport, 
 DefaultMember("Item"), 
 Guid("4C4D7998-8080-4B71-A0C1-B979550F26BA")> 
Public Interface IAcadPaperSpace
    Inherits IAcadBlock
    <DispId(0)> Shadows Function Item(<[In], MarshalAs(UnmanagedType.Struct)> ByVal Index As Object) As <MarshalAs(UnmanagedType.Interface)> AcadEntity
End Interface

''' <summary>
''' Inherits IAcadEntity, so a table also has Layer, Highlight, Update and SetXData.
''' </summary>
<ComImport, Guid("60C51597-4095-4DE5-BDBC-FA73F7A7A6E1")> 
Public Interface IAcadTable
    Inherits IAcadEntity
    ''' <summary>
    ''' dataType and unitType carry no [In] attribute but are ByVal, so they still pass in only, as
    ''' integers.
    ''' </summary>
    <DispId(1947)> Sub SetCellDataType(<[In]> ByVal row As Integer, <[In]> ByVal col As Integer, ByVal dataType As AcValueDataType, ByVal unitType As AcValueUnitType)
    ''' <summary>
    ''' The boxed type of val sets the VARIANT type: passing 5 sends VT_I4, while passing "5" sends
    ''' VT_BSTR.
    ''' </summary>
    <DispId(1951)> Sub SetCellValue(<[In]> ByVal row As Integer, <[In]> ByVal col As Integer, <MarshalAs(UnmanagedType.Struct)> ByVal val As Object)
End Interface

<ComImport, 
 Guid("53AEFF5A-B6DD-441C-B60D-FA2E5B0EDC24")> 
Public Interface IAcadUCS
    Inherits IAcadObject
    <DispId(2)> Property Origin As <MarshalAs(UnmanagedType.Struct)> Object
    <DispId(3)> Property XVector As <MarshalAs(UnmanagedType.Struct)> Object
    ''' <summary>
    ''' Origin, XVector and YVector are read and written as VARIANTs, so each setter needs a boxed
    ''' value.
    ''' </summary>
    <DispId(4)> Property YVector As <MarshalAs(UnmanagedType.Struct)> Object
End Interface

End Namespace
