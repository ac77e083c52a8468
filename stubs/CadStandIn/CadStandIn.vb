' Stand-in for the AutoCAD and BricsCAD automation servers, which are not on this machine. It is
' no CAD: it holds one drawing in memory, shared by every instance (system variables, layer "0",
' the UCS table, model space, blocks, selection sets, menu groups, documents), and writes every
' command it is sent, with the text of each LISP file that a (load "...") names, to the log file
' Zeichnung.Protokoll (CadStandIn.log in the Temp folder). It interprets no LISP. After each
' command it raises EndCommand and EndLisp. Entities and the user's picks come from a caller
' through the members of Zeichnung, and once, when the stand-in is first used, from the optional
' file Zeichnung.Datei (CadStandIn.txt in the Temp folder); Neu() empties the drawing again. With
' no pick queued, a pick is cancelled.
Namespace CadStandIn

''' <summary>The one running drawing and the stand-in's own members for a caller.</summary>
Public Class Zeichnung
    Public Shared ReadOnly Protokoll As String = Path.Combine(Path.GetTempPath(), "CadStandIn.log")
    Public Shared Variablen As Dictionary(Of String, Object)
    Public Shared Ebenen As List(Of Ebene)
    Public Shared BKSListe As List(Of BKS)
    ''' <summary>Block definitions; 0 is model space, 1 paper space.</summary>
    Public Shared Blöcke As List(Of Block)
    Public Shared Sätze As List(Of Auswahlsatz)
    Public Shared Menügruppen As List(Of Menügruppe)
    Public Shared Dokumente As List(Of Dokument)
    Public Shared AktivesDokument As Dokument
    Public Shared AktivesBKS As BKS
    Public Shared MSpace As Boolean
    ''' <summary>Points the user picks (GetPoint, GetDistance).</summary>
    Public Shared Punkte As Queue(Of Double())
    ''' <summary>Entities the user picks on screen (SelectOnScreen).</summary>
    Public Shared Auswahlen As Queue(Of Element())
    ''' <summary>The running applications by ProgId.</summary>
    Public Shared Laufende As Dictionary(Of String, Anwendung)

    ''' <summary>
    ''' One line per entity or pick: "Block;Name;TAG|Prompt|Value;...", "Element;ObjectName[;Layer]",
    ''' "Punkt;x,y,z", "Auswahl;n,n,..." (model space entities by number, the first is 1).
    ''' </summary>
    Public Shared ReadOnly Datei As String = Path.Combine(Path.GetTempPath(), "CadStandIn.txt")

    Shared Sub New()
        Neu()
        If Not File.Exists(Datei) Then Return
        For Each Zeile In File.ReadAllLines(Datei)
            Dim f = Zeile.Split({";"c}, 3)
            Select Case f(0)
                Case "Block" : BlockEinfügen(f(1), If(f.Length > 2, f(2).Split(";"c), New String() {}))
                Case "Element" : ElementEinfügen(f(1), If(f.Length > 2, f(2), "0"))
                Case "Punkt" : Punkte.Enqueue(Array.ConvertAll(f(1).Split(","c), Function(z) Val(z)))
                Case "Auswahl" : Auswahlen.Enqueue(Array.ConvertAll(f(1).Split(","c), Function(n) Modellbereich.Elemente(CInt(n) - 1)))
            End Select
        Next
    End Sub

    ''' <summary>A new empty drawing, no CAD running, an empty log.</summary>
    Public Shared Sub Neu()
        If Laufende IsNot Nothing Then
            For Each a In New List(Of Anwendung)(Laufende.Values)
                a.Beenden()
            Next
        End If
        Laufende = New Dictionary(Of String, Anwendung)(StringComparer.OrdinalIgnoreCase)
        Variablen = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
            {"ATTREQ", 1S}, {"INSUNITS", 4S}, {"CLAYER", "0"}, {"CMDECHO", 1S}, {"FILEDIA", 1S},
            {"SECURELOAD", 1S}, {"TRUSTEDPATHS", ""}, {"MODEMACRO", ""}, {"TILEMODE", 1S}, {"UCSNAME", ""},
            {"UCSORG", New Double() {0, 0, 0}}, {"UCSXDIR", New Double() {1, 0, 0}}, {"UCSYDIR", New Double() {0, 1, 0}}}
        Ebenen = New List(Of Ebene) From {New Ebene("0")}
        BKSListe = New List(Of BKS)
        Blöcke = New List(Of Block) From {New Block("*Model_Space"), New Block("*Paper_Space")}
        Sätze = New List(Of Auswahlsatz)
        Menügruppen = New List(Of Menügruppe) From {New Menügruppe("ACAD")}
        AktivesDokument = New Dokument("Drawing1.dwg")
        Dokumente = New List(Of Dokument) From {AktivesDokument}
        AktivesBKS = Nothing
        MSpace = False
        Punkte = New Queue(Of Double())
        Auswahlen = New Queue(Of Element())
        If File.Exists(Protokoll) Then File.Delete(Protokoll)
    End Sub

    Public Shared ReadOnly Property Modellbereich As Block
        Get
            Return Blöcke(0)
        End Get
    End Property

    Public Shared Sub Schreiben(ByVal Text As String)
        File.AppendAllText(Protokoll, Text & vbCrLf)
    End Sub

    ''' <summary>The log so far ("" when empty).</summary>
    Public Shared Function LogText() As String
        Return If(File.Exists(Protokoll), File.ReadAllText(Protokoll), "")
    End Function

    ''' <summary>
    ''' Inserts a reference of block Name into model space. Each attribute is given as
    ''' "tag|prompt|value"; a new block definition gets one attribute definition per attribute.
    ''' </summary>
    Public Shared Function BlockEinfügen(ByVal Name As String, ParamArray Attribute() As String) As Blockreferenz
        Dim Def As Block = Blöcke.Find(Function(b) b.Name = Name)
        If Def Is Nothing Then
            Def = New Block(Name)
            Blöcke.Add(Def)
            For Each a In Attribute
                Dim t = a.Split("|"c)
                Def.Hinzufügen(New Attributdefinition With {.TagString = t(0), .PromptString = t(1)})
            Next
        End If
        Dim Ref As New Blockreferenz With {.Name = Name}
        For Each a In Attribute
            Dim t = a.Split("|"c)
            Ref.Attribute.Add(New Attributreferenz With {.TagString = t(0), .TextString = t(2)})
        Next
        Modellbereich.Hinzufügen(Ref)
        Return Ref
    End Function

    ''' <summary>Adds an entity such as "AcDbCircle" or "AcDbPolyline" to model space.</summary>
    Public Shared Function ElementEinfügen(ByVal ObjectName As String, Optional ByVal Layer As String = "0") As Element
        Dim e As New Element(ObjectName) With {.Layer = Layer}
        Modellbereich.Hinzufügen(e)
        Return e
    End Function

    ''' <summary>
    ''' Runs a command line: logs it, logs the text of each LISP file that a (load "...") names,
    ''' then every running application raises EndCommand and EndLisp.
    ''' </summary>
    Friend Shared Sub Befehl(ByVal Zeile As String)
        Schreiben(Zeile)
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Zeile, "\(load\s*""([^""]+)""", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim Datei = m.Groups(1).Value
            If File.Exists(Datei) Then Schreiben(File.ReadAllText(Datei, Text.Encoding.Default))
        Next
        Dim Name = Zeile.Trim().Split(" "c)(0)
        For Each a In New List(Of Anwendung)(Laufende.Values)
            a.Melden(Name)
        Next
    End Sub

    ''' <summary>Item by name or by index, as the CAD's collections do.</summary>
    Friend Shared Function Suchen(Of T)(ByVal Liste As List(Of T), ByVal Index As Object, ByVal Name As Func(Of T, String)) As T
        If TypeOf Index Is String Then
            Dim i = Liste.FindIndex(Function(x) String.Equals(Name(x), Index, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New COMException("Key not found", &H80020009)
            Return Liste(i)
        End If
        Return Liste(CInt(Index))
    End Function
End Class

''' <summary>The application; one class per ProgId derives from it.</summary>
Public MustInherit Class Anwendung
    Implements AutoCAD.AcadApplication, BricscadApp.AcadApplication

    Private Fenster As Form

    Protected Sub New()
        Zeichnung.Laufende(ProgId) = Me
    End Sub

    Public ReadOnly Property ProgId As String
        Get
            Return CType(Attribute.GetCustomAttribute(Me.GetType(), GetType(ProgIdAttribute)), ProgIdAttribute).Value
        End Get
    End Property

    ''' <summary>The running instance of that ProgId, or Nothing (the GetObject stand-in asks this).</summary>
    Public Shared Function Laufend(ByVal ProgId As String) As Object
        Dim a As Anwendung = Nothing
        Zeichnung.Laufende.TryGetValue(ProgId, a)
        Return a
    End Function

    ''' <summary>Quits this CAD: its window closes and GetObject no longer finds it.</summary>
    Public Sub Beenden()
        Zeichnung.Laufende.Remove(ProgId)
        If Fenster IsNot Nothing Then Fenster.Close()
        Fenster = Nothing
    End Sub

    ''' <summary>Shows the CAD's main window, titled with its Caption.</summary>
    Public Property Visible As Boolean Implements AutoCAD.IAcadApplication.Visible, BricscadApp.IAcadApplication.Visible
        Get
            Return Fenster IsNot Nothing AndAlso Fenster.Visible
        End Get
        Set(ByVal value As Boolean)
            If value And Fenster Is Nothing Then Fenster = New Form With {.Text = Caption, .Width = 320, .Height = 120}
            If value Then Fenster.Show() Else If Fenster IsNot Nothing Then Fenster.Hide()
        End Set
    End Property

    Public ReadOnly Property Caption As String Implements AutoCAD.IAcadApplication.Caption, BricscadApp.IAcadApplication.Caption
        Get
            Return "CAD stand-in " & ProgId
        End Get
    End Property

    Public ReadOnly Property Application As AutoCAD.AcadApplication Implements AutoCAD.IAcadApplication.Application
        Get
            Return Me
        End Get
    End Property

    Private ReadOnly Property BApplication As BricscadApp.AcadApplication Implements BricscadApp.IAcadApplication.Application
        Get
            Return Me
        End Get
    End Property

    Public Property ActiveDocument As AutoCAD.AcadDocument Implements AutoCAD.IAcadApplication.ActiveDocument
        Get
            Return Zeichnung.AktivesDokument
        End Get
        Set(ByVal value As AutoCAD.AcadDocument)
            Zeichnung.AktivesDokument = value
        End Set
    End Property

    Private Property BActiveDocument As BricscadApp.AcadDocument Implements BricscadApp.IAcadApplication.ActiveDocument
        Get
            Return Zeichnung.AktivesDokument
        End Get
        Set(ByVal value As BricscadApp.AcadDocument)
            Zeichnung.AktivesDokument = value
        End Set
    End Property

    ''' <summary>Nothing to redraw.</summary>
    Public Sub Update() Implements AutoCAD.IAcadApplication.Update, BricscadApp.IAcadApplication.Update
    End Sub

    ''' <summary>There is no view to go back to.</summary>
    Public Sub ZoomPrevious() Implements AutoCAD.IAcadApplication.ZoomPrevious, BricscadApp.IAcadApplication.ZoomPrevious
    End Sub

    Public ReadOnly Property MenuGroups As AutoCAD.AcadMenuGroups Implements AutoCAD.IAcadApplication.MenuGroups
        Get
            Return New Menügruppen
        End Get
    End Property

    Private ReadOnly Property BMenuGroups As BricscadApp.AcadMenuGroups Implements BricscadApp.IAcadApplication.MenuGroups
        Get
            Return New Menügruppen
        End Get
    End Property

    Public ReadOnly Property Documents As AutoCAD.AcadDocuments Implements AutoCAD.IAcadApplication.Documents
        Get
            Return New Dokumente
        End Get
    End Property

    Private ReadOnly Property BDocuments As BricscadApp.AcadDocuments Implements BricscadApp.IAcadApplication.Documents
        Get
            Return New Dokumente
        End Get
    End Property

    Public Event EndCommand As AutoCAD._DAcadApplicationEvents_EndCommandEventHandler Implements AutoCAD._DAcadApplicationEvents_Event.EndCommand
    Public Event EndLisp As AutoCAD._DAcadApplicationEvents_EndLispEventHandler Implements AutoCAD._DAcadApplicationEvents_Event.EndLisp
    Public Event LispCancelled As AutoCAD._DAcadApplicationEvents_LispCancelledEventHandler Implements AutoCAD._DAcadApplicationEvents_Event.LispCancelled
    Private Event BEndCommand As BricscadApp._DAcadApplicationEvents_EndCommandEventHandler Implements BricscadApp._DAcadApplicationEvents_Event.EndCommand
    Private Event BEndLisp As BricscadApp._DAcadApplicationEvents_EndLispEventHandler Implements BricscadApp._DAcadApplicationEvents_Event.EndLisp
    Private Event BLispCancelled As BricscadApp._DAcadApplicationEvents_LispCancelledEventHandler Implements BricscadApp._DAcadApplicationEvents_Event.LispCancelled

    Friend Sub Melden(ByVal Befehl As String)
        RaiseEvent EndCommand(Befehl)
        RaiseEvent BEndCommand(Befehl)
        RaiseEvent EndLisp()
        RaiseEvent BEndLisp()
    End Sub
End Class

<ProgId("AutoCAD.Application.20.1")> Public Class AutoCAD20_1 : Inherits Anwendung : End Class
<ProgId("AutoCAD.Application.20")> Public Class AutoCAD20 : Inherits Anwendung : End Class
<ProgId("AutoCAD.Application.19.1")> Public Class AutoCAD19_1 : Inherits Anwendung : End Class
<ProgId("AutoCAD.Application.19")> Public Class AutoCAD19 : Inherits Anwendung : End Class
<ProgId("BricscadApp.AcadApplication.16.0")> Public Class BricsCAD16 : Inherits Anwendung : End Class
<ProgId("BricscadApp.AcadApplication.15.0")> Public Class BricsCAD15 : Inherits Anwendung : End Class
<ProgId("BricscadApp.AcadApplication.14.0")> Public Class BricsCAD14 : Inherits Anwendung : End Class
<ProgId("BricscadApp.AcadApplication.13.0")> Public Class BricsCAD13 : Inherits Anwendung : End Class

Public Class Dokumente
    Implements AutoCAD.AcadDocuments, BricscadApp.AcadDocuments

    Default Public ReadOnly Property Item(ByVal Index As Object) As Dokument
        Get
            Return Zeichnung.Suchen(Zeichnung.Dokumente, Index, Function(d) d.Name)
        End Get
    End Property

    Private Function AItem(ByVal Index As Object) As AutoCAD.AcadDocument Implements AutoCAD.IAcadDocuments.Item
        Return Item(Index)
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadApp.AcadDocument Implements BricscadApp.IAcadDocuments.Item
        Return Item(Index)
    End Function

    Public ReadOnly Property Count As Integer Implements AutoCAD.IAcadDocuments.Count, BricscadApp.IAcadDocuments.Count
        Get
            Return Zeichnung.Dokumente.Count
        End Get
    End Property

    ''' <summary>A new drawing becomes the active document.</summary>
    Public Function Add(Optional ByVal TemplateName As Object = Nothing) As AutoCAD.AcadDocument Implements AutoCAD.IAcadDocuments.Add
        ' TemplateName is ignored, so the new document starts empty, unlike AutoCAD, which builds
        ' the new drawing from the named template.
        Zeichnung.AktivesDokument = New Dokument("Drawing" & (Zeichnung.Dokumente.Count + 1) & ".dwg")
        Zeichnung.Dokumente.Add(Zeichnung.AktivesDokument)
        Return Zeichnung.AktivesDokument
    End Function

    Private Function BAdd(Optional ByVal TemplateName As Object = Nothing) As BricscadApp.AcadDocument Implements BricscadApp.IAcadDocuments.Add
        Return Add(TemplateName)
    End Function

    ''' <summary>An existing file becomes the active document; a missing one is an error.</summary>
    Public Function Open(ByVal Name As String, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Password As Object = Nothing) As AutoCAD.AcadDocument Implements AutoCAD.IAcadDocuments.Open
        If Not File.Exists(Name) Then Throw New COMException("File not found: " & Name, &H80020009)
        ' ReadOnly and Password are ignored, and the file's contents are never read, so the
        ' drawing does not change; AutoCAD loads the file's entities and can open it read-only.
        Zeichnung.AktivesDokument = New Dokument(Name)
        Zeichnung.Dokumente.Add(Zeichnung.AktivesDokument)
        Return Zeichnung.AktivesDokument
    End Function

    Private Function BOpen(ByVal Name As String, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Password As Object = Nothing) As BricscadApp.AcadDocument Implements BricscadApp.IAcadDocuments.Open
        Return Open(Name)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Zeichnung.Dokumente.GetEnumerator()
    End Function
End Class

''' <summary>A document; all documents show the one drawing.</summary>
Public Class Dokument
    Implements AutoCAD.AcadDocument, BricscadApp.AcadDocument

    Public ReadOnly Name As String

    Public Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

    Public ReadOnly Property ModelSpace As AutoCAD.AcadModelSpace Implements AutoCAD.IAcadDocument.ModelSpace
        Get
            Return Zeichnung.Blöcke(0)
        End Get
    End Property

    Private ReadOnly Property BModelSpace As BricscadDb.AcadModelSpace Implements BricscadApp.IAcadDocument.ModelSpace
        Get
            Return Zeichnung.Blöcke(0)
        End Get
    End Property

    Public ReadOnly Property PaperSpace As AutoCAD.AcadPaperSpace Implements AutoCAD.IAcadDocument.PaperSpace
        Get
            Return Zeichnung.Blöcke(1)
        End Get
    End Property

    Private ReadOnly Property BPaperSpace As BricscadDb.AcadPaperSpace Implements BricscadApp.IAcadDocument.PaperSpace
        Get
            Return Zeichnung.Blöcke(1)
        End Get
    End Property

    Public ReadOnly Property Blocks As AutoCAD.AcadBlocks Implements AutoCAD.IAcadDocument.Blocks
        Get
            Return New Blöcke
        End Get
    End Property

    Private ReadOnly Property BBlocks As BricscadDb.AcadBlocks Implements BricscadApp.IAcadDocument.Blocks
        Get
            Return New Blöcke
        End Get
    End Property

    Public ReadOnly Property Layers As AutoCAD.AcadLayers Implements AutoCAD.IAcadDocument.Layers
        Get
            Return New Ebenen
        End Get
    End Property

    Private ReadOnly Property BLayers As BricscadDb.AcadLayers Implements BricscadApp.IAcadDocument.Layers
        Get
            Return New Ebenen
        End Get
    End Property

    Public ReadOnly Property UserCoordinateSystems As AutoCAD.AcadUCSs Implements AutoCAD.IAcadDocument.UserCoordinateSystems
        Get
            Return New BKSe
        End Get
    End Property

    Private ReadOnly Property BUserCoordinateSystems As BricscadDb.AcadUCSs Implements BricscadApp.IAcadDocument.UserCoordinateSystems
        Get
            Return New BKSe
        End Get
    End Property

    Public ReadOnly Property SelectionSets As AutoCAD.AcadSelectionSets Implements AutoCAD.IAcadDocument.SelectionSets
        Get
            Return New Auswahlsätze
        End Get
    End Property

    Private ReadOnly Property BSelectionSets As BricscadApp.AcadSelectionSets Implements BricscadApp.IAcadDocument.SelectionSets
        Get
            Return New Auswahlsätze
        End Get
    End Property

    ''' <summary>The layer that CLAYER names.</summary>
    Public Property ActiveLayer As BricscadDb.AcadLayer Implements BricscadApp.IAcadDocument.ActiveLayer
        Get
            Return Zeichnung.Suchen(Zeichnung.Ebenen, CStr(Zeichnung.Variablen("CLAYER")), Function(l) l.Name)
        End Get
        Set(ByVal value As BricscadDb.AcadLayer)
            Zeichnung.Variablen("CLAYER") = value.Name
        End Set
    End Property

    ''' <summary>Setting a UCS makes it current: UCSNAME, UCSORG, UCSXDIR and UCSYDIR follow it.</summary>
    Public Property ActiveUCS As AutoCAD.AcadUCS Implements AutoCAD.IAcadDocument.ActiveUCS
        Get
            Return Zeichnung.AktivesBKS
        End Get
        Set(ByVal value As AutoCAD.AcadUCS)
            Dim u As BKS = value
            Zeichnung.AktivesBKS = u
            Zeichnung.Variablen("UCSNAME") = u.Name
            Zeichnung.Variablen("UCSORG") = u.Origin
            Zeichnung.Variablen("UCSXDIR") = u.XVector
            Zeichnung.Variablen("UCSYDIR") = u.YVector
        End Set
    End Property

    Private Property BActiveUCS As BricscadDb.AcadUCS Implements BricscadApp.IAcadDocument.ActiveUCS
        Get
            Return Zeichnung.AktivesBKS
        End Get
        Set(ByVal value As BricscadDb.AcadUCS)
            ActiveUCS = CType(value, BKS)
        End Set
    End Property

    ''' <summary>Model space while TILEMODE is 1.</summary>
    Public Property ActiveSpace As AutoCAD.AcActiveSpace Implements AutoCAD.IAcadDocument.ActiveSpace
        Get
            Return If(CInt(Zeichnung.Variablen("TILEMODE")) = 1, AutoCAD.AcActiveSpace.acModelSpace, AutoCAD.AcActiveSpace.acPaperSpace)
        End Get
        Set(ByVal value As AutoCAD.AcActiveSpace)
            Zeichnung.Variablen("TILEMODE") = If(value = AutoCAD.AcActiveSpace.acModelSpace, 1S, 0S)
        End Set
    End Property

    Private Property BActiveSpace As BricscadDb.AcActiveSpace Implements BricscadApp.IAcadDocument.ActiveSpace
        Get
            Return CInt(ActiveSpace)
        End Get
        Set(ByVal value As BricscadDb.AcActiveSpace)
            ActiveSpace = CInt(value)
        End Set
    End Property

    Public Property MSpace As Boolean Implements AutoCAD.IAcadDocument.MSpace, BricscadApp.IAcadDocument.MSpace
        Get
            Return Zeichnung.MSpace
        End Get
        Set(ByVal value As Boolean)
            Zeichnung.MSpace = value
        End Set
    End Property

    Public ReadOnly Property Utility As AutoCAD.AcadUtility Implements AutoCAD.IAcadDocument.Utility
        Get
            Return New Werkzeuge
        End Get
    End Property

    Private ReadOnly Property BUtility As BricscadApp.AcadUtility Implements BricscadApp.IAcadDocument.Utility
        Get
            Return New Werkzeuge
        End Get
    End Property

    ''' <summary>Nothing to regenerate.</summary>
    Public Sub Regen(ByVal WhichViewports As AutoCAD.AcRegenType) Implements AutoCAD.IAcadDocument.Regen
    End Sub

    Private Sub BRegen(ByVal WhichViewports As BricscadDb.AcRegenType) Implements BricscadApp.IAcadDocument.Regen
    End Sub

    ''' <summary>Writes the object names of the set to FileName, one a line.</summary>
    Public Sub Wblock(ByVal FileName As String, ByVal SelectionSet As AutoCAD.AcadSelectionSet) Implements AutoCAD.IAcadDocument.Wblock
        Dim s As Auswahlsatz = SelectionSet
        File.WriteAllLines(FileName, s.Elemente.ConvertAll(Function(e) e.ObjectName))
    End Sub

    Private Sub BWblock(ByVal FileName As String, ByVal SelectionSet As BricscadApp.AcadSelectionSet) Implements BricscadApp.IAcadDocument.Wblock
        Wblock(FileName, CType(SelectionSet, Auswahlsatz))
    End Sub

    ''' <summary>An unknown variable is an error, as in the CAD.</summary>
    Public Function GetVariable(ByVal Name As String) As Object Implements AutoCAD.IAcadDocument.GetVariable, BricscadApp.IAcadDocument.GetVariable
        If Not Zeichnung.Variablen.ContainsKey(Name) Then Throw New COMException("Error getting system variable " & Name, &H80020009)
        Return Zeichnung.Variablen(Name)
    End Function

    ''' <summary>Logged as "SetVariable name value".</summary>
    Public Sub SetVariable(ByVal Name As String, ByVal Value As Object) Implements AutoCAD.IAcadDocument.SetVariable, BricscadApp.IAcadDocument.SetVariable
        Zeichnung.Schreiben("SetVariable " & Name & " " & If(TypeOf Value Is Array, String.Join(",", Value), Value))
        ' Any name and any value are stored, so an unknown or read-only variable is simply added
        ' or overwritten; AutoCAD rejects such a call with an error.
        Zeichnung.Variablen(Name) = Value
    End Sub

    Public Sub SendCommand(ByVal Command As String) Implements AutoCAD.IAcadDocument.SendCommand, BricscadApp.IAcadDocument.SendCommand
        ' Nothing in the drawing changes here (no entity, layer or variable), whereas AutoCAD
        ' carries the command out in the drawing.
        Zeichnung.Befehl(Command)
    End Sub
End Class

''' <summary>The command line: prompts go to the log, picks come from the queue.</summary>
Public Class Werkzeuge
    Implements AutoCAD.AcadUtility, BricscadApp.AcadUtility

    ''' <summary>The next queued point; none queued is a cancelled pick.</summary>
    Public Function GetPoint(Optional ByVal Point As Object = Nothing, Optional ByVal Prompt As Object = Nothing) As Object Implements AutoCAD.IAcadUtility.GetPoint, BricscadApp.IAcadUtility.GetPoint
        If Prompt IsNot Nothing Then Me.Prompt(Prompt)
        If Zeichnung.Punkte.Count = 0 Then Throw New COMException("Cancelled", &H80020009)
        Return Zeichnung.Punkte.Dequeue()
    End Function

    ''' <summary>The distance from Point to the next queued point.</summary>
    Public Function GetDistance(Optional ByVal Point As Object = Nothing, Optional ByVal Prompt As Object = Nothing) As Double Implements AutoCAD.IAcadUtility.GetDistance, BricscadApp.IAcadUtility.GetDistance
        Dim p2 As Double() = GetPoint(, Prompt)
        Dim s As Double = 0
        For i = 0 To 2
            s += (p2(i) - Point(i)) ^ 2
        Next
        Return Math.Sqrt(s)
    End Function

    Public Sub Prompt(ByVal Message As String) Implements AutoCAD.IAcadUtility.Prompt, BricscadApp.IAcadUtility.Prompt
        Zeichnung.Schreiben(Message)
    End Sub
End Class

Public Class Element
    Implements AutoCAD.AcadEntity, BricscadDb.AcadEntity, AutoCAD.AcadObject, BricscadDb.AcadObject

    Friend Besitzer As Block
    Private ReadOnly Typ As String
    Public Hervorgehoben As Boolean
    Public XDaten As Object()
    Public Closed As Boolean = True

    Public Sub New(ByVal ObjectName As String)
        Typ = ObjectName
    End Sub

    Public ReadOnly Property ObjectName As String Implements AutoCAD.IAcadEntity.ObjectName, BricscadDb.IAcadEntity.ObjectName
        Get
            Return Typ
        End Get
    End Property

    ''' <summary>The entity type as the selection filter (group code 0) names it.</summary>
    Public ReadOnly Property DxfName As String
        Get
            Select Case Typ
                Case "AcDbBlockReference" : Return "INSERT"
                Case "AcDbPolyline" : Return "LWPOLYLINE"
                Case "AcDbTable" : Return "ACAD_TABLE"
                Case Else : Return Typ.Substring(4).ToUpper()
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Any string is accepted, even a layer that is not in the layer table; AutoCAD raises an error
    ''' when Layer names a layer that does not exist.
    ''' </summary>
    Public Property Layer As String = "0" Implements AutoCAD.IAcadEntity.Layer, BricscadDb.IAcadEntity.Layer

    Public Sub Highlight(ByVal HighlightFlag As Boolean) Implements AutoCAD.IAcadEntity.Highlight, BricscadDb.IAcadEntity.Highlight
        Hervorgehoben = HighlightFlag
    End Sub

    ''' <summary>Nothing to redraw.</summary>
    Public Sub Update() Implements AutoCAD.IAcadEntity.Update, BricscadDb.IAcadEntity.Update
    End Sub

    Public Sub SetXData(ByVal XDataType As Object, ByVal XDataValue As Object) Implements AutoCAD.IAcadEntity.SetXData, BricscadDb.IAcadEntity.SetXData
        XDaten = New Object() {XDataType, XDataValue}
    End Sub

    Public Sub Delete() Implements AutoCAD.IAcadObject.Delete, BricscadDb.IAcadObject.Delete
        If Besitzer IsNot Nothing Then Besitzer.Elemente.Remove(Me)
        Besitzer = Nothing
    End Sub
End Class

Public Class Blockreferenz
    Inherits Element
    Implements AutoCAD.AcadBlockReference, BricscadDb.AcadBlockReference

    Public ReadOnly Attribute As New List(Of Attributreferenz)

    Public Sub New()
        MyBase.New("AcDbBlockReference")
    End Sub

    Public Property Name As String Implements AutoCAD.IAcadBlockReference.Name, BricscadDb.IAcadBlockReference.Name

    Public ReadOnly Property HasAttributes As Boolean Implements AutoCAD.IAcadBlockReference.HasAttributes, BricscadDb.IAcadBlockReference.HasAttributes
        Get
            Return Attribute.Count > 0
        End Get
    End Property

    Public Function GetAttributes() As Object Implements AutoCAD.IAcadBlockReference.GetAttributes, BricscadDb.IAcadBlockReference.GetAttributes
        Return Attribute.ToArray()
    End Function
End Class

''' <summary>
''' An attribute of a block reference; TextString and MTextAttributeContent are one text. A
''' single-line (Einzeilig) attribute takes no MText content.
''' </summary>
Public Class Attributreferenz
    Inherits Element
    Implements AutoCAD.AcadAttributeReference, BricscadDb.AcadAttributeReference

    Public Einzeilig As Boolean

    Public Sub New()
        MyBase.New("AcDbAttribute")
    End Sub

    Public Property TagString As String Implements AutoCAD.IAcadAttributeReference.TagString, BricscadDb.IAcadAttributeReference.TagString
    Public Property TextString As String Implements AutoCAD.IAcadAttributeReference.TextString, BricscadDb.IAcadAttributeReference.TextString

    Public Property MTextAttributeContent As String Implements AutoCAD.IAcadAttributeReference.MTextAttributeContent, BricscadDb.IAcadAttributeReference.MTextAttributeContent
        Get
            Return TextString
        End Get
        Set(ByVal value As String)
            If Einzeilig Then Throw New COMException("Not a multiline attribute", &H80020009)
            TextString = value
        End Set
    End Property
End Class

''' <summary>An attribute definition inside a block definition.</summary>
Public Class Attributdefinition
    Inherits Element
    Implements AutoCAD.AcadAttribute, BricscadDb.AcadAttribute

    Public Sub New()
        MyBase.New("AcDbAttributeDefinition")
    End Sub

    Public Property TagString As String Implements AutoCAD.IAcadAttribute.TagString, BricscadDb.IAcadAttribute.TagString
    Public Property PromptString As String Implements AutoCAD.IAcadAttribute.PromptString, BricscadDb.IAcadAttribute.PromptString
End Class

Public Class Tabelle
    Inherits Element
    Implements AutoCAD.AcadTable, BricscadDb.AcadTable

    Public ReadOnly Zellen(,) As Object
    Public ReadOnly Typen(,) As Integer

    Public Sub New(ByVal Zeilen As Integer, ByVal Spalten As Integer)
        MyBase.New("AcDbTable")
        Zellen = New Object(Zeilen - 1, Spalten - 1) {}
        Typen = New Integer(Zeilen - 1, Spalten - 1) {}
    End Sub

    Public Sub SetCellDataType(ByVal row As Integer, ByVal col As Integer, ByVal dataType As AutoCAD.AcValueDataType, ByVal unitType As AutoCAD.AcValueUnitType) Implements AutoCAD.IAcadTable.SetCellDataType
        ' unitType is ignored and only the data type is kept, unlike AutoCAD, which stores both
        ' for the cell.
        Typen(row, col) = dataType
    End Sub

    Private Sub BSetCellDataType(ByVal row As Integer, ByVal col As Integer, ByVal dataType As BricscadDb.AcValueDataType, ByVal unitType As BricscadDb.AcValueUnitType) Implements BricscadDb.IAcadTable.SetCellDataType
        Typen(row, col) = dataType
    End Sub

    Public Sub SetCellValue(ByVal row As Integer, ByVal col As Integer, ByVal val As Object) Implements AutoCAD.IAcadTable.SetCellValue, BricscadDb.IAcadTable.SetCellValue
        Zellen(row, col) = val
    End Sub
End Class

''' <summary>A block definition; model space and paper space are blocks too.</summary>
<Reflection.DefaultMember("Item")>
Public Class Block
    Implements AutoCAD.AcadBlock, AutoCAD.AcadModelSpace, AutoCAD.AcadPaperSpace, BricscadDb.AcadBlock, BricscadDb.AcadModelSpace, BricscadDb.AcadPaperSpace

    Public ReadOnly Elemente As New List(Of Element)

    Public Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

    Public Sub Hinzufügen(ByVal e As Element)
        e.Besitzer = Me
        Elemente.Add(e)
    End Sub

    Public Property Name As String Implements AutoCAD.IAcadBlock.Name, BricscadDb.IAcadBlock.Name

    Public ReadOnly Property Count As Integer Implements AutoCAD.IAcadBlock.Count, BricscadDb.IAcadBlock.Count
        Get
            Return Elemente.Count
        End Get
    End Property

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadEntity Implements AutoCAD.IAcadBlock.Item, AutoCAD.IAcadModelSpace.Item, AutoCAD.IAcadPaperSpace.Item
        Return Elemente(CInt(Index))
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadDb.AcadEntity Implements BricscadDb.IAcadBlock.Item, BricscadDb.IAcadModelSpace.Item, BricscadDb.IAcadPaperSpace.Item
        Return Elemente(CInt(Index))
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Elemente.GetEnumerator()
    End Function

    Public Sub Delete() Implements AutoCAD.IAcadObject.Delete, BricscadDb.IAcadObject.Delete
        ' Any block is removed, model space and paper space included, and references to it are
        ' left in place; AutoCAD refuses to delete the layout blocks or a block that is still
        ' referenced.
        Zeichnung.Blöcke.Remove(Me)
    End Sub

    ''' <summary>A table of empty cells at the point, added to this space.</summary>
    Public Function AddTable(ByVal InsertionPoint As Object, ByVal NumRows As Integer, ByVal NumColumns As Integer, ByVal RowHeight As Double, ByVal ColWidth As Double) As AutoCAD.AcadTable Implements AutoCAD.IAcadModelSpace.AddTable
        ' InsertionPoint, RowHeight and ColWidth are ignored and only the row and column counts
        ' shape the table, whereas AutoCAD places and sizes the table by them.
        Dim t As New Tabelle(NumRows, NumColumns)
        Hinzufügen(t)
        Return t
    End Function

    Private Function BAddTable(ByVal InsertionPoint As Object, ByVal NumRows As Integer, ByVal NumColumns As Integer, ByVal RowHeight As Double, ByVal ColWidth As Double) As BricscadDb.AcadTable Implements BricscadDb.IAcadModelSpace.AddTable
        Return AddTable(InsertionPoint, NumRows, NumColumns, RowHeight, ColWidth)
    End Function

    ''' <summary>One region for each closed curve of the list.</summary>
    Public Function AddRegion(ByVal ObjectList As Object) As Object Implements AutoCAD.IAcadModelSpace.AddRegion, BricscadDb.IAcadModelSpace.AddRegion
        Dim Regionen As New List(Of Element)
        ' One region is made for each entity whose Closed field is True, whatever its type, and
        ' open curves that only form a loop together give none; AutoCAD builds its regions from
        ' the closed loops that the objects form.
        For Each o As Element In ObjectList
            If o.Closed Then Regionen.Add(New Element("AcDbRegion") With {.Layer = o.Layer})
        Next
        Regionen.ForEach(AddressOf Hinzufügen)
        Return Regionen.ToArray()
    End Function
End Class

<Reflection.DefaultMember("Item")>
Public Class Blöcke
    Implements AutoCAD.AcadBlocks, BricscadDb.AcadBlocks

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadBlock Implements AutoCAD.IAcadBlocks.Item
        Return Zeichnung.Suchen(Zeichnung.Blöcke, Index, Function(b) b.Name)
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadDb.AcadBlock Implements BricscadDb.IAcadBlocks.Item
        Return Zeichnung.Suchen(Zeichnung.Blöcke, Index, Function(b) b.Name)
    End Function

    Public ReadOnly Property Count As Integer Implements AutoCAD.IAcadBlocks.Count, BricscadDb.IAcadBlocks.Count
        Get
            Return Zeichnung.Blöcke.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Zeichnung.Blöcke.GetEnumerator()
    End Function
End Class

Public Class Ebene
    Implements AutoCAD.AcadLayer, BricscadDb.AcadLayer

    Public Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

    Public Property Name As String Implements AutoCAD.IAcadLayer.Name, BricscadDb.IAcadLayer.Name
    Public Property Freeze As Boolean Implements AutoCAD.IAcadLayer.Freeze, BricscadDb.IAcadLayer.Freeze
    Public Property LayerOn As Boolean = True Implements AutoCAD.IAcadLayer.LayerOn, BricscadDb.IAcadLayer.LayerOn
    Public Property Lock As Boolean Implements AutoCAD.IAcadLayer.Lock, BricscadDb.IAcadLayer.Lock

    Public Sub Delete() Implements AutoCAD.IAcadObject.Delete, BricscadDb.IAcadObject.Delete
        ' Any layer is removed, layer 0 and the current layer included, even one that entities
        ' still use; AutoCAD refuses to delete those layers.
        Zeichnung.Ebenen.Remove(Me)
    End Sub
End Class

<Reflection.DefaultMember("Item")>
Public Class Ebenen
    Implements AutoCAD.AcadLayers, BricscadDb.AcadLayers

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadLayer Implements AutoCAD.IAcadLayers.Item
        Return Zeichnung.Suchen(Zeichnung.Ebenen, Index, Function(l) l.Name)
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadDb.AcadLayer Implements BricscadDb.IAcadLayers.Item
        Return Zeichnung.Suchen(Zeichnung.Ebenen, Index, Function(l) l.Name)
    End Function

    Public ReadOnly Property Count As Integer Implements AutoCAD.IAcadLayers.Count, BricscadDb.IAcadLayers.Count
        Get
            Return Zeichnung.Ebenen.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Zeichnung.Ebenen.GetEnumerator()
    End Function
End Class

''' <summary>A named UCS.</summary>
Public Class BKS
    Implements AutoCAD.AcadUCS, BricscadDb.AcadUCS

    Public Name As String
    Public Property Origin As Object Implements AutoCAD.IAcadUCS.Origin, BricscadDb.IAcadUCS.Origin
    Public Property XVector As Object Implements AutoCAD.IAcadUCS.XVector, BricscadDb.IAcadUCS.XVector
    Public Property YVector As Object Implements AutoCAD.IAcadUCS.YVector, BricscadDb.IAcadUCS.YVector

    Public Sub Delete() Implements AutoCAD.IAcadObject.Delete, BricscadDb.IAcadObject.Delete
        Zeichnung.BKSListe.Remove(Me)
    End Sub
End Class

<Reflection.DefaultMember("Item")>
Public Class BKSe
    Implements AutoCAD.AcadUCSs, BricscadDb.AcadUCSs

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadUCS Implements AutoCAD.IAcadUCSs.Item
        Return Zeichnung.Suchen(Zeichnung.BKSListe, Index, Function(u) u.Name)
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadDb.AcadUCS Implements BricscadDb.IAcadUCSs.Item
        Return Item(Index)
    End Function

    Public Function Add(ByVal Origin As Object, ByVal XAxisPoint As Object, ByVal YAxisPoint As Object, ByVal Name As String) As AutoCAD.AcadUCS Implements AutoCAD.IAcadUCSs.Add
        ' The axis points are stored unchanged as XVector and YVector, while AutoCAD works out the
        ' axis directions from the points relative to Origin, so the values differ from AutoCAD's
        ' whenever Origin is not 0,0,0.
        Dim u As New BKS With {.Name = Name, .Origin = Origin, .XVector = XAxisPoint, .YVector = YAxisPoint}
        Zeichnung.BKSListe.Add(u)
        Return u
    End Function

    Private Function BAdd(ByVal Origin As Object, ByVal XAxisPoint As Object, ByVal YAxisPoint As Object, ByVal Name As String) As BricscadDb.AcadUCS Implements BricscadDb.IAcadUCSs.Add
        Return Add(Origin, XAxisPoint, YAxisPoint, Name)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Zeichnung.BKSListe.GetEnumerator()
    End Function
End Class

<Reflection.DefaultMember("Item")>
Public Class Auswahlsatz
    Implements AutoCAD.AcadSelectionSet, BricscadApp.AcadSelectionSet

    Public ReadOnly Elemente As New List(Of Element)
    Private ReadOnly SatzName As String

    Public Sub New(ByVal Name As String)
        SatzName = Name
    End Sub

    Public ReadOnly Property Name As String Implements AutoCAD.IAcadSelectionSet.Name, BricscadApp.IAcadSelectionSet.Name
        Get
            Return SatzName
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return Elemente.Count
        End Get
    End Property

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadEntity Implements AutoCAD.IAcadSelectionSet.Item
        Return Elemente(CInt(Index))
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadDb.AcadEntity Implements BricscadApp.IAcadSelectionSet.Item
        Return Elemente(CInt(Index))
    End Function

    ''' <summary>
    ''' Only acSelectionSetAll: the entities of model space that pass the filter (group code 0,
    ''' the entity type, comma-separated, wildcards allowed).
    ''' </summary>
    Public Sub [Select](ByVal Mode As AutoCAD.AcSelect, Optional ByVal Point1 As Object = Nothing, Optional ByVal Point2 As Object = Nothing, Optional ByVal FilterType As Object = Nothing, Optional ByVal FilterData As Object = Nothing) Implements AutoCAD.IAcadSelectionSet.Select
        If Mode <> AutoCAD.AcSelect.acSelectionSetAll Then Throw New NotSupportedException("Only acSelectionSetAll")
        Elemente.AddRange(Zeichnung.Modellbereich.Elemente.FindAll(Function(e) Passt(e, FilterType, FilterData)))
    End Sub

    Private Sub BSelect(ByVal Mode As BricscadDb.AcSelect, Optional ByVal Point1 As Object = Nothing, Optional ByVal Point2 As Object = Nothing, Optional ByVal FilterType As Object = Nothing, Optional ByVal FilterData As Object = Nothing) Implements BricscadApp.IAcadSelectionSet.Select
        [Select](CInt(Mode), Point1, Point2, FilterType, FilterData)
    End Sub

    ''' <summary>The next queued pick, filtered; none queued is a cancelled pick.</summary>
    Public Sub SelectOnScreen(Optional ByVal FilterType As Object = Nothing, Optional ByVal FilterData As Object = Nothing) Implements AutoCAD.IAcadSelectionSet.SelectOnScreen, BricscadApp.IAcadSelectionSet.SelectOnScreen
        If Zeichnung.Auswahlen.Count = 0 Then Throw New COMException("Cancelled", &H80020009)
        Elemente.AddRange(Array.FindAll(Zeichnung.Auswahlen.Dequeue(), Function(e) Passt(e, FilterType, FilterData)))
    End Sub

    Private Shared Function Passt(ByVal e As Element, ByVal FilterType As Object, ByVal FilterData As Object) As Boolean
        If FilterType Is Nothing Then Return True
        For i = 0 To UBound(FilterType)
            If FilterType(i) <> 0 Then Throw New NotSupportedException("Filter group code " & FilterType(i))
            If Not Array.Exists(CStr(FilterData(i)).ToUpper().Split(","c), Function(m) e.DxfName Like m.Trim()) Then Return False
        Next
        Return True
    End Function

    Public Sub Delete() Implements AutoCAD.IAcadSelectionSet.Delete, BricscadApp.IAcadSelectionSet.Delete
        Elemente.Clear()
        Zeichnung.Sätze.Remove(Me)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Elemente.GetEnumerator()
    End Function
End Class

<Reflection.DefaultMember("Item")>
Public Class Auswahlsätze
    Implements AutoCAD.AcadSelectionSets, BricscadApp.AcadSelectionSets

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadSelectionSet Implements AutoCAD.IAcadSelectionSets.Item
        Return Zeichnung.Suchen(Zeichnung.Sätze, Index, Function(s) s.Name)
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadApp.AcadSelectionSet Implements BricscadApp.IAcadSelectionSets.Item
        Return Zeichnung.Suchen(Zeichnung.Sätze, Index, Function(s) s.Name)
    End Function

    Public ReadOnly Property Count As Integer Implements AutoCAD.IAcadSelectionSets.Count, BricscadApp.IAcadSelectionSets.Count
        Get
            Return Zeichnung.Sätze.Count
        End Get
    End Property

    ''' <summary>A name already in use is an error, as in the CAD.</summary>
    Public Function Add(ByVal Name As String) As AutoCAD.AcadSelectionSet Implements AutoCAD.IAcadSelectionSets.Add
        If Zeichnung.Sätze.Exists(Function(x) x.Name = Name) Then Throw New COMException("Duplicate record name", &H80020009)
        Dim s As New Auswahlsatz(Name)
        Zeichnung.Sätze.Add(s)
        Return s
    End Function

    Private Function BAdd(ByVal Name As String) As BricscadApp.AcadSelectionSet Implements BricscadApp.IAcadSelectionSets.Add
        Return Add(Name)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Zeichnung.Sätze.GetEnumerator()
    End Function
End Class

Public Class Menügruppe
    Implements AutoCAD.AcadMenuGroup, BricscadApp.AcadMenuGroup

    Public Sub New(ByVal Name As String)
        GruppenName = Name
    End Sub

    Private ReadOnly GruppenName As String

    Public ReadOnly Property Name As String Implements AutoCAD.IAcadMenuGroup.Name, BricscadApp.IAcadMenuGroup.Name
        Get
            Return GruppenName
        End Get
    End Property
End Class

<Reflection.DefaultMember("Item")>
Public Class Menügruppen
    Implements AutoCAD.AcadMenuGroups, BricscadApp.AcadMenuGroups

    Public Function Item(ByVal Index As Object) As AutoCAD.AcadMenuGroup Implements AutoCAD.IAcadMenuGroups.Item
        Return Zeichnung.Suchen(Zeichnung.Menügruppen, Index, Function(m) m.Name)
    End Function

    Private Function BItem(ByVal Index As Object) As BricscadApp.AcadMenuGroup Implements BricscadApp.IAcadMenuGroups.Item
        Return Zeichnung.Suchen(Zeichnung.Menügruppen, Index, Function(m) m.Name)
    End Function

    Public ReadOnly Property Count As Integer Implements AutoCAD.IAcadMenuGroups.Count, BricscadApp.IAcadMenuGroups.Count
        Get
            Return Zeichnung.Menügruppen.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Zeichnung.Menügruppen.GetEnumerator()
    End Function
End Class

End Namespace
