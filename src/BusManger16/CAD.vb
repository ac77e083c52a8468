' Drives a running AutoCAD or BricsCAD instance through its COM automation object, choosing the
' branch by CadNr (1 AutoCAD, 2 BricsCAD, while 0 makes Start open the settings instead). Start
' and ObjektSuchen bind the application into ACadObj or BCadObj, and every other method works
' through that object's ActiveDocument, so Start or Starten must succeed before any drawing,
' variable, command or menu call. Geometry helpers create and change entities in the space
' returned by Bereich. CommandSend, LispCodeStart and LispBefehlSend push command text and LISP
' files into the command line, and LispBefehlSend waits on application events through shared
' flags. MenüErstellen writes and loads a menu file that starts this program.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.IO
Namespace BusManger16
Class CAD
    ''' <summary>Starten und Vordergrund holen</summary>
    ''' <param name="CadNr">Definitionen.CadNr-Nummer</param>
    ''' <param name="InVordergund">Programm in den Vordergrung holen</param>
    Public Shared Function Start(ByRef CadNr As Int16, ByVal InVordergund As Boolean, ByVal PrüfenZeichnungVorhanden As Boolean) As Boolean
        ' Returns True only when the application could be bound and, for state 1, no drawing was
        ' demanded; ObjektSuchen's state decides each branch. This Select uses the CadNr argument,
        ' while ObjektSuchen selects on CadNr without an argument.
        Start = False
        Try
            Dim AppPfad As String = Reg.Lesen("Pfad", "App")
            Select Case CadNr
                ' No application chosen yet: the settings are opened and the call fails, so
                ' callers stop here.
                Case 0
                    'Automatische erkenung von Sprachen/Objekt/Sollend
                    BuS.EinstellungenÖffnen()
                    MsgBox(Sp.CAD(2) & vbCrLf & vbCrLf & Sp.CAD(8), 135232, Sp.Fe(2))
                    Return False

                Case 1 'Acad
                    Dim Pfadnamen As Array
                    ' The key name entry is split at '|': element 0 is the text put in place of
                    ' **** in messages, element 1 is the ProgID that ObjektSuchen and Starten hand
                    ' to GetObject and CreateObject.
                    Pfadnamen = Definitionen.AcadSchlüsselNamen(Definitionen.ACadVersion).Split("|"c)

                    ' States: -1 the bind failed and its message was already shown, 0 the
                    ' application could not be bound for another reason, 1 bound without an open
                    ' drawing, 2 bound with at least one drawing.
                    Select Case (ObjektSuchen())
                        Case -1
                            Start = False
                        Case 0
                            'Automatische erkenung von Sprachen/Objekt/Sollend
                            BuS.EinstellungenÖffnen()
                            MsgBox(Sp.CAD(5).Replace("****", Pfadnamen(0).ToString), 135232, Sp.Fe(2))
                            Start = False
                        Case 1
                            ' With PrüfenZeichnungVorhanden a drawing is required, so state 1
                            ' fails here and the TRUSTEDPATHS step below is skipped.
                            If PrüfenZeichnungVorhanden Then
                                Return False
                            End If
                            Start = True
                        Case 2
                            Try
                                ' AppActivate finds the window by its caption; a failure to bring
                                ' it forward is ignored because binding already succeeded.
                                If InVordergund Then
                                    AppActivate(ACadObj.Caption)
                                End If
                            Catch ex As Exception
                            End Try
                            Start = True
                    End Select

                    If Start Then
                        Anhalten(0.1)
                        ' TRUSTEDPATHS is a ';'-separated list; TempPfad loses its trailing
                        ' backslash so it matches an entry written without one.
                        Dim TRUSTEDPATHS As String = ParameterGet("TRUSTEDPATHS")
                        Dim TempPfad As String = Reg.Lesen("Pfad", "Temp").ToString().TrimEnd("\"c)
                        ' SECURELOAD stays as it is: AutoCAD loads executable files without a
                        ' warning from trusted folders only. LispCodeStart loads its temp LSP files
                        ' from the temp folder, so that folder is added to TRUSTEDPATHS.
                        ' Only the AutoCAD branch does this.
                        If Not Split(TRUSTEDPATHS, ";").Contains(TempPfad) Then
                            ' Example: TRUSTEDPATHS "D:\Lib" and temp folder "C:\Tmp\" give
                            ' "D:\Lib;C:\Tmp"; an empty list gives just "C:\Tmp". Entries are
                            ' compared exactly, so one differing in case or by a trailing
                            ' backslash is not recognised and another entry is appended.
                            ParameterSet("TRUSTEDPATHS", If(TRUSTEDPATHS = "", "", TRUSTEDPATHS & ";") & TempPfad)
                            Anhalten(0.1)
                        End If
                    End If

                Case 2 'BricsCad
                    Dim Pfadnamen As Array
                    Pfadnamen = Definitionen.BcadSchlüsselNamen(Definitionen.BCadVersion).Split("|"c)

                    ' Same state handling as the AutoCAD branch, using BCadObj and the BricsCAD
                    ' key names.
                    Select Case (ObjektSuchen())
                        Case -1
                            Start = False

                        Case 0
                            'Automatische erkenung von Sprachen/Objekt/Sollend
                            BuS.EinstellungenÖffnen()
                            MsgBox(Sp.CAD(6).Replace("****", Pfadnamen(0).ToString), 135232, Sp.Fe(2))
                            Start = False
                        Case 1
                            If PrüfenZeichnungVorhanden Then
                                Return False
                            End If
                            Start = True
                        Case 2
                            Try
                                If InVordergund Then
                                    AppActivate(BCadObj.Caption)
                                End If
                            Catch ex As Exception
                            End Try
                            Start = True
                    End Select
            End Select
        Catch ex As Exception

            ' Any exception ends with False; the error number chooses between the bind-failure
            ' message built from the AutoCAD key names and the general error report.
            Start = False
            Select Case Err.Number
                Case -2147418111
                    Dim Pfadnamen As Array
                    Pfadnamen = Definitionen.AcadSchlüsselNamen(Definitionen.ACadVersion).Split("|"c)

                    MsgBox(Sp.CAD(7).Replace("****", Pfadnamen(0).ToString), 135232, Sp.Fe(2))

                Case Else
                    FehlerMeldung("CAD_Start")

            End Select
        End Try
    End Function

    ''' <summary>Abfragen ob CAD Objekt zur verfügung steht</summary>
    ''' <returns>-1=Nicht vorhanden;0=automatische erkennung Sprache;1=Vorhanden aber keine Zeichnung;2=Vorhanden und Zeichnung</returns>
    Public Shared Function ObjektSuchen() As Int16
        ' The result is raised step by step: 0 before GetObject, 1 once the instance is bound, 2
        ' when Documents.Count is above 0; any exception replaces it in the catch.
        ObjektSuchen = Nothing
        Dim Pfadnamen As Array = Nothing
        Try
            Select Case CadNr
                Case 0
                    ObjektSuchen = 0
                    Exit Function
                Case 1 'Acad
                    ObjektSuchen = 0
                    Pfadnamen = Definitionen.AcadSchlüsselNamen(Definitionen.ACadVersion).Split("|"c)
                    ' GetObject with an empty path and a ProgID binds only to an instance that is
                    ' already running and throws when none is; on success ACadObj is replaced, and
                    ' all later calls in this class use it.
                    ACadObj = GetObject(, Pfadnamen(1))
                    ObjektSuchen = 1
                    If ACadObj.Documents.Count > 0 Then ObjektSuchen = 2

                Case 2 'BricsCad
                    ObjektSuchen = 0
                    Pfadnamen = Definitionen.BcadSchlüsselNamen(Definitionen.BCadVersion).Split("|"c)
                    BCadObj = GetObject(, Pfadnamen(1))
                    ObjektSuchen = 1
                    If BCadObj.Documents.Count > 0 Then ObjektSuchen = 2
            End Select
        Catch ex As Exception
            ' One error number shows the bind-failure message and yields -1, so Start shows
            ' nothing more; every other error yields 0, which makes Start open the settings.
            Select Case Err.Number
                Case -2147418111
                    MsgBox(Sp.CAD(7).Replace("****", Pfadnamen(0).ToString), 135232, Sp.Fe(2))
                    ObjektSuchen = -1

                Case Else
                    ObjektSuchen = 0
            End Select
        End Try

    End Function

    ''' <summary>Start des CADs</summary>
    ''' <param name="cadnr">Definitionen.CadNr-Nummer</param>
    Public Shared Function Starten(ByVal cadnr As Int16) As Boolean
        ' Unlike ObjektSuchen this launches a new instance with CreateObject and keeps it in
        ' ACadObj or BCadObj; the message box comes before the window is made visible. CadNr 0,
        ' any number other than 1 or 2 and any error return False.
        Dim Pfadnamen As Array = Nothing
        Try
            Select Case cadnr
                Case 0
                    Return False
                Case 1 'Acad
                    Pfadnamen = Definitionen.AcadSchlüsselNamen(Definitionen.ACadVersion).Split("|"c)
                    ACadObj = CreateObject(Pfadnamen(1))
                    MsgBox(Sp.BuS(10), MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, Sp.BuS(0))
                    ACadObj.Visible = True
                    Return True
                Case 2 'BricsCad
                    Pfadnamen = Definitionen.BcadSchlüsselNamen(Definitionen.BCadVersion).Split("|"c)
                    BCadObj = CreateObject(Pfadnamen(1))
                    MsgBox(Sp.BuS(11), MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, Sp.BuS(0))
                    BCadObj.Visible = True
                    Return True
            End Select
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>Aktueller Bereich</summary>
    Public Shared Function Bereich()
        ' Returns the block collection new entities go into: model space on the model tab; on a
        ' layout, model space while a model-space viewport is active (MSpace True), else paper
        ' space. On error and for a CadNr other than 1 or 2 it returns Nothing, so late-bound
        ' calls such as Bereich.Count then throw in the caller.
        Bereich = Nothing
        Try
            Select Case CadNr
                Case 1 'Acad
                    Select Case (ACadObj.ActiveDocument.ActiveSpace)
                        Case AutoCAD.AcActiveSpace.acModelSpace
                            Bereich = (ACadObj.ActiveDocument.ModelSpace)
                        Case AutoCAD.AcActiveSpace.acPaperSpace
                            If ACadObj.ActiveDocument.MSpace Then
                                Bereich = ACadObj.ActiveDocument.ModelSpace
                            Else
                                Bereich = ACadObj.ActiveDocument.PaperSpace
                            End If
                    End Select

                Case 2 'BricsCad
                    Select Case (BCadObj.ActiveDocument.ActiveSpace)
                        Case BricscadDb.AcActiveSpace.acModelSpace
                            Bereich = (BCadObj.ActiveDocument.ModelSpace)
                        Case BricscadDb.AcActiveSpace.acPaperSpace
                            If BCadObj.ActiveDocument.MSpace Then
                                Bereich = BCadObj.ActiveDocument.ModelSpace
                            Else
                                Bereich = BCadObj.ActiveDocument.PaperSpace
                            End If
                    End Select
            End Select
        Catch ex As Exception
            Bereich = Nothing
            FehlerMeldung("CAD_Bereich")
        End Try
    End Function

    ''' <summary>Koordinatensystem wird gesichert und verändert</summary>
    Public Shared Sub BksSichernWsetzen()
        ' Saves the current UCS into the named UCS AskBuSAlt and activates AskBuSWelt so following
        ' coordinates use world axes; BksSetzen reactivates AskBuSAlt, so the two calls belong in
        ' this order.
        Try
            Select Case CadNr
                Case 1 'Acad
                    With ACadObj.ActiveDocument
                        ' World definition: origin (0,0,0), X axis (1,0,0), Y axis (0,1,0); used
                        ' only when a named UCS has to be created.
                        Dim origin(2) As Double, xaxis(2) As Double, yaxis(2) As Double
                        origin(0) = 0 : origin(1) = 0 : origin(2) = 0
                        xaxis(0) = 1 : xaxis(1) = 0 : xaxis(2) = 0
                        yaxis(0) = 0 : yaxis(1) = 1 : yaxis(2) = 0

                        Dim myUCSalt As AutoCAD.AcadUCS = Nothing
                        Try
                            ' Item throws when the name is missing and the catch adds it, so
                            ' AskBuSAlt exists in either case afterwards.
                            myUCSalt = .UserCoordinateSystems.Item("AskBuSAlt")
                        Catch ex As Exception
                            myUCSalt = .UserCoordinateSystems.Add(origin, xaxis, yaxis, "AskBuSAlt")
                        End Try
                        ' UCSORG, UCSXDIR and UCSYDIR describe the UCS currently in effect, so
                        ' copying them records it even when that UCS has no name.
                        myUCSalt.Origin = .GetVariable("UCSORG")
                        myUCSalt.XVector = .GetVariable("UCSXDIR")
                        myUCSalt.YVector = .GetVariable("UCSYDIR")

                        Dim myUCSwelt As AutoCAD.AcadUCS = Nothing
                        Try
                            myUCSwelt = .UserCoordinateSystems.Item("AskBuSWelt")
                        Catch ex As Exception
                            ' An AskBuSWelt found by name is activated as stored; its axes are set
                            ' to world only when it is created here.
                            myUCSwelt = .UserCoordinateSystems.Add(origin, xaxis, yaxis, "AskBuSWelt")
                        End Try

                        .ActiveUCS = myUCSwelt
                    End With

                Case 2 'BricsCad
                    With BCadObj.ActiveDocument

                        ' Same steps with the BricsCAD types and the same UCS names.
                        Dim origin(2) As Double, xaxis(2) As Double, yaxis(2) As Double
                        origin(0) = 0 : origin(1) = 0 : origin(2) = 0
                        xaxis(0) = 1 : xaxis(1) = 0 : xaxis(2) = 0
                        yaxis(0) = 0 : yaxis(1) = 1 : yaxis(2) = 0

                        Dim myUCSalt As BricscadDb.AcadUCS = Nothing
                        Try
                            myUCSalt = .UserCoordinateSystems.Item("AskBuSAlt")
                        Catch ex As Exception
                            myUCSalt = .UserCoordinateSystems.Add(origin, xaxis, yaxis, "AskBuSAlt")
                        End Try
                        myUCSalt.Origin = .GetVariable("UCSORG")
                        myUCSalt.XVector = .GetVariable("UCSXDIR")
                        myUCSalt.YVector = .GetVariable("UCSYDIR")

                        Dim myUCSwelt As BricscadDb.AcadUCS = Nothing
                        Try
                            myUCSwelt = .UserCoordinateSystems.Item("AskBuSWelt")
                        Catch ex As Exception
                            myUCSwelt = .UserCoordinateSystems.Add(origin, xaxis, yaxis, "AskBuSWelt")
                        End Try

                        .ActiveUCS = myUCSwelt

                    End With
            End Select
        Catch ex As Exception
            FehlerMeldung("CAD_BksSichernWsetzen")
        End Try
    End Sub

    ''' <summary>Koordinatensystem wird auf altes Zustand gesetzt</summary>
    Public Shared Sub BksSetzen()
        ' Needs AskBuSAlt in the active drawing, made by BksSichernWsetzen; without it Item throws
        ' and the error is reported. The UCS is only reactivated, not removed, so the next save
        ' reuses it.
        Try
            Select Case CadNr
                Case 1 'Acad
                    ACadObj.ActiveDocument.ActiveUCS = ACadObj.ActiveDocument.UserCoordinateSystems.Item("AskBuSAlt")
                Case 2 'BricsCad
                    BCadObj.ActiveDocument.ActiveUCS = BCadObj.ActiveDocument.UserCoordinateSystems.Item("AskBuSAlt")
            End Select
        Catch ex As Exception
            FehlerMeldung("CAD_BksSetzen")
        End Try
    End Sub

    ''' <summary>Schreibt ein W-Block</summary>
    ''' <param name="Auswahlsatz">Ausgewählterr Satz</param>
    ''' <param name="Pfad">Pfad eingebe</param>
    Public Shared Function AddWBlock(ByRef Auswahlsatz, ByRef Pfad) As Boolean
        ' Writes the entities of the selection set to the drawing file Pfad; the untyped argument
        ' is cast to the selection set type of the active branch, and a failed cast returns False
        ' after the report.
        Try
            Select Case CadNr
                Case 1 'Acad
                    ACadObj.ActiveDocument.Wblock(Pfad, CType(Auswahlsatz, AutoCAD.AcadSelectionSet))
                Case 2 'BricsCad
                    BCadObj.ActiveDocument.Wblock(Pfad, CType(Auswahlsatz, BricscadApp.AcadSelectionSet))
            End Select
            Return (True)
        Catch ex As Exception
            AddWBlock = False
            FehlerMeldung("CADaddWBlock")
        End Try
    End Function

    ''' <summary>Region Extruded</summary>
    ''' <param name="regionObj">Fläche</param>
    ''' <param name="Höhe">Höhe</param>
    ''' <param name="VerWinkel">Vertiefung Winkel</param>
    Public Shared Function addExtruded(ByRef regionObj As Object, ByRef Höhe As Double, ByRef VerWinkel As Double)
        Try
            ' Extrudes the region by Höhe with taper angle VerWinkel into the space from Bereich,
            ' then deletes the source region; if the extrusion throws the region is kept and
            ' Nothing is returned. A CadNr other than 1 or 2 also returns Nothing.
            addExtruded = Nothing
            Select Case CadNr
                Case 1 'Acad
                    addExtruded = Bereich.AddExtrudedSolid(regionObj, Höhe, VerWinkel)
                    regionObj.delete()

                    Return addExtruded
                Case 2 'BricsCad
                    addExtruded = Bereich.AddExtrudedSolid(regionObj, Höhe, VerWinkel)
                    regionObj.delete()
                    Return addExtruded
            End Select

        Catch ex As Exception
            addExtruded = Nothing
            FehlerMeldung("CADaddExtruded")
        End Try
    End Function

    ''' <summary>Ändert die position eines objekts</summary>
    ''' <param name="Auswahlsatz">Objektsatz</param>
    ''' <param name="aP">Startüunkt</param>
    ''' <param name="eP">Endpunkt</param>
    Public Shared Function ChMoveAs(ByRef Auswahlsatz, ByRef aP, ByRef eP) As Boolean
        Try
            ' Moves each item by the vector from aP to eP and updates it, e.g. aP (0,0,0) and eP
            ' (10,5,0) shift every item 10 in X and 5 in Y. Any late-bound collection with Count
            ' and Item works; an exception stops the loop, leaving earlier items moved, and
            ' returns False.
            For i = 0 To (Auswahlsatz.Count() - 1)
                Auswahlsatz.Item(i).Move(aP, eP)
                Auswahlsatz.Item(i).Update()
            Next i
            Return (True)
        Catch ex As Exception
            ChMoveAs = False
            FehlerMeldung("CADchMoveAs")
        End Try
    End Function

    ''' <summary>Subtraktion 3D</summary>
    ''' <param name="obj1">Objekt 1</param>
    ''' <param name="obj2">Objekt 2</param>
    Public Shared Function Subtraction3D(ByRef obj1, ByRef obj2)
        Try
            ' Subtracts obj2 from obj1 in place with the solid Boolean operation; the returned
            ' object is obj1 itself, not a new entity. A CadNr other than 1 or 2 leaves NewSolid
            ' Nothing, so Update throws and Nothing is returned after the report.
            Subtraction3D = Nothing
            Dim NewSolid = Nothing
            Select Case CadNr
                Case 1 'Acad
                    Dim Solid1 As AutoCAD.Acad3DSolid = CType(obj1, AutoCAD.Acad3DSolid)
                    Dim Solid2 As AutoCAD.Acad3DSolid = CType(obj2, AutoCAD.Acad3DSolid)
                    Call Solid1.Boolean(AutoCAD.AcBooleanType.acSubtraction, Solid2)

                    NewSolid = Solid1
                Case 2 'BricsCad
                    Dim Solid1 As BricscadDb.Acad3DSolid = CType(obj1, BricscadDb.Acad3DSolid)
                    Dim Solid2 As BricscadDb.Acad3DSolid = CType(obj2, BricscadDb.Acad3DSolid)
                    Call Solid1.Boolean(BricscadDb.AcBooleanType.acSubtraction, Solid2)

                    NewSolid = Solid1
            End Select
            NewSolid.Update()
            Return (NewSolid)
        Catch ex As Exception
            Subtraction3D = Nothing
            FehlerMeldung("CAD_Subtraction3D")
        End Try
    End Function

    ''' <summary>Zoom Vorherige</summary>
    Public Shared Sub ZoomVorher()
        ' ZoomPrevious is called on the application and acts on the active drawing; errors are
        ' reported, not thrown.
        Try
            Select Case CadNr
                Case 1 'Acad
                    ACadObj.Application.ZoomPrevious()
                Case 2 'BricsCad
                    BCadObj.Application.ZoomPrevious()
            End Select
        Catch ex As Exception
            FehlerMeldung("CAD_ZoomVorher")
        End Try
    End Sub

    ''' <summary>Zeichnung Regenerieren</summary>
    Public Shared Sub Regen()
        ' Regenerates only the active viewport; there is no Try here, so errors reach the caller.
        Select Case CadNr
            Case 1 'Acad
                ACadObj.ActiveDocument.Regen(AutoCAD.AcRegenType.acActiveViewport)
            Case 2 'BricsCad
                BCadObj.ActiveDocument.Regen(BricscadDb.AcRegenType.acActiveViewport)
        End Select
    End Sub

    ''' <summary> Promt-Zeile Text einfügen </summary>
    ''' <param name="msg">Text der in der prompZeile eingefügt werden soll</param>
    ''' <param name="Wie">0-Davor;1-Davor und Danach; 2-Danach;3-Nur Text</param>
    Public Shared Sub Prompt(ByRef msg As String, ByVal Wie As Int16)
        ' Wie picks where vbCrLf is added: 0 before, 1 both, 2 after, 3 or any other value none.
        ' msg is ByRef, so the caller's variable keeps the breaks; e.g. "Bereit" with Wie 1
        ' becomes vbCrLf & "Bereit" & vbCrLf.
        msg = msg
        Select Case Wie
            Case 0
                msg = vbCrLf & msg
            Case 1
                msg = vbCrLf & msg & vbCrLf
            Case 2
                msg = msg & vbCrLf
            Case 3
                msg = msg
        End Select
        ' Errors, including an unbound application, are ignored, so a prompt never interrupts the
        ' caller.
        Try
            Select Case CadNr
                Case 1 'Acad
                    ACadObj.ActiveDocument.Utility.Prompt(msg)
                Case 2 'BricsCad
                    BCadObj.ActiveDocument.Utility.Prompt(msg)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Status Bar Text einfügen</summary>
    ''' <param name="msg">Text der in der Statuszeile angezeigt werden soll</param>
    Public Shared Sub StatusAnzeige(ByRef msg As String)
        ' Puts the text into MODEMACRO behind "PM - ", e.g. "Laden" shows "PM - Laden"; an empty
        ' string clears it and calls Update on the application object. Errors are ignored.
        Try
            Select Case CadNr
                Case 1 'Acad
                    If msg = "" Then
                        ACadObj.ActiveDocument.SetVariable("MODEMACRO", "")
                        ACadObj.Update()
                    Else
                        ACadObj.ActiveDocument.SetVariable("MODEMACRO", "PM - " & msg)
                    End If
                Case 2 'BricsCad
                    If msg = "" Then
                        BCadObj.ActiveDocument.SetVariable("MODEMACRO", "")
                        BCadObj.Update()
                    Else
                        BCadObj.ActiveDocument.SetVariable("MODEMACRO", "PM - " & msg)
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Setzt Layer0 als aktuellen Layer</summary>
    Public Shared Function Layer0Setzen() As Boolean
        ' Makes layer "0" current after unlocking it, switching it on and thawing it, since a
        ' frozen layer cannot be made current.
        Try
            Select Case CadNr
                Case 1 'Acad
                    Dim i As Int16
                    ' The AutoCAD branch scans by index and compares names; when no layer is named
                    ' "0" nothing changes and the result is still True.
                    For i = 0 To ACadObj.ActiveDocument.Layers.Count - 1
                        If ACadObj.ActiveDocument.Layers.Item(i).Name = "0" Then
                            With (ACadObj.ActiveDocument.Layers.Item(i))
                                .Lock = False
                                .LayerOn = True
                                If (.Freeze = True) Then .Freeze = False
                                ACadObj.ActiveDocument.SetVariable("clayer", "0")
                            End With

                        End If
                    Next i

                Case 2 'BricsCad
                    ' The BricsCAD branch addresses the layer by name, so a missing layer throws
                    ' and returns False.
                    With BCadObj.ActiveDocument.Layers.Item("0")
                        .Lock = False
                        .LayerOn = True
                        .Freeze = False
                    End With
                    BCadObj.ActiveDocument.SetVariable("clayer", "0")
            End Select
            Layer0Setzen = True
        Catch ex As Exception
            Layer0Setzen = False
            FehlerMeldung("Layer0Setzen")
        End Try

    End Function

    ''' <summary>Dokumente Öffnen</summary>
    ''' <param name="Pfadnamen">Pfad angabe</param>
    Public Shared Function DocOpen(ByRef Pfadnamen As String) As Boolean
        ' Opens the file as a new document in the application; errors return False without any
        ' message, unlike DocNew.
        Try
            Select Case CadNr
                Case 1 'Acad
                    ACadObj.Documents.Open(Pfadnamen)
                Case 2 'BricsCad
                    BCadObj.Documents.Open(Pfadnamen)
            End Select
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Dokumente Neu anlegen</summary>
    ''' <param name="Pfadnamen">Pfad angabe</param>
    Public Shared Function DocNew(ByVal Pfadnamen As String) As Boolean
        ' An empty Pfadnamen calls Documents.Add without argument, any other value is passed to
        ' Add; errors are reported and return False.
        Try
            Select Case CadNr
                Case 1 'Acad
                    If (Pfadnamen = "") Then
                        ACadObj.Documents.Add()
                    Else
                        ACadObj.Documents.Add(Pfadnamen)
                    End If
                Case 2 'BricsCad
                    If (Pfadnamen = "") Then
                        BCadObj.Documents.Add()
                    Else
                        BCadObj.Documents.Add(Pfadnamen)
                    End If
            End Select
            Return True
        Catch ex As Exception
            FehlerMeldung("CAD.DocNew")
            Return False
        End Try
    End Function

    ''' <summary>Parameter CAD-Speicher schreiben</summary>
    ''' <param name="VariableNamen">Variable Namen die Gesetzt werden soll</param>
    ''' <param name="Wert">Variable Wert der Gesetzt werden soll</param>
    ''' <returns>True wenn ok</returns>
    Public Shared Function ParameterSet(ByVal VariableNamen As String, ByVal Wert As Object) As Boolean
        ' Chooses the application object by CadNr and sets the system variable in its active
        ' document. With any other CadNr CadObj stays Nothing, the call throws and the message box
        ' names the variable.
        Dim CadObj As Object = Nothing
        Try
            Select Case CadNr
                Case 1 'Acad
                    CadObj = ACadObj
                Case 2 'BricsCad
                    CadObj = BCadObj
            End Select
            CadObj.ActiveDocument.SetVariable(VariableNamen, Wert)
            Return True
        Catch ex As Exception
            MsgBox("Fehler beim Schreiben der Variabel: " & VariableNamen)
            Return False
        End Try
    End Function

    ''' <summary>Parameter CAD-Speicher lesen</summary>
    ''' <param name="VariableNamen">Variable Namen die gelesen werden soll</param>
    ''' <returns>Werte als Objekt</returns>
    Public Shared Function ParameterGet(ByVal VariableNamen As String)
        ' Returns the variable's value as Object, its type depending on the variable; on failure a
        ' message is shown and Nothing is returned.
        Dim CadObj As Object = Nothing
        Try

            Select Case CadNr
                Case 1 'Acad
                    CadObj = ACadObj
                Case 2 'BricsCad
                    CadObj = BCadObj
            End Select
            Return CadObj.ActiveDocument.getVariable(VariableNamen)
        Catch ex As Exception
            MsgBox("Fehler beim Lesen der Variabel: " & VariableNamen)
            Return Nothing
        End Try
    End Function

    ''' <summary>Befehl für CAD senden</summary>
    ''' <param name="Befehl">Befehl der ausgeführt werden soll</param>
    ''' <param name="Filter">True Filtern "\" gegen "/"</param>
    Public Shared Sub CommandSend(ByRef Befehl As String, ByRef Filter As Boolean)
        ' With Filter every backslash becomes a forward slash, which LISP strings need because
        ' backslash escapes there; Befehl is ByRef, so the caller's string changes too. BricsCAD
        ' gets an Escape character before each command so a running command is cancelled first,
        ' AutoCAD gets the text unchanged.
        Try
            If Filter Then Befehl = Replace(Befehl, "\", "/")
            Select Case CadNr
                Case 1 'Acad
                    ACadObj.ActiveDocument.SendCommand(Befehl)
                Case 2 'BricsCad
                    BCadObj.ActiveDocument.SendCommand(Chr(27))
                    BCadObj.ActiveDocument.SendCommand(Befehl)
            End Select
        Catch ex As Exception

            FehlerMeldung("CAD_CommandSend")
        End Try
    End Sub

    ''' <summary>Letztes Element in der Zeichnung</summary>
    ''' <returns>Anzahl der Element in der aktuellen Zeichnung</returns>
    Public Shared Function LetztesElement() As Int32

        ' Returns the entity count of the space Bereich returns; both branches make the same
        ' late-bound call and there is no error handling.
        Select Case CadNr
            Case 1 'Acad
                LetztesElement = Bereich.Count
            Case 2 'BricsCad
                LetztesElement = Bereich.Count
        End Select
    End Function

    ''' <summary>Eingabe eines Messwert</summary>
    ''' <param name="objForm">Formular in dem gemessen werden soll.</param>
    ''' <param name="objText">Eingabefeld das ausgefüllt werden soll.</param>
    Public Shared Sub Eingabe_Messen(ByRef objForm, ByRef objText)
        ' Start with PrüfenZeichnungVorhanden True demands an open drawing; the form is hidden
        ' while the user picks in CAD and shown again afterwards.
        Try
            If Start(Definitionen.CadNr, False, True) Then
                Dim Punkt
                Dim DistanceWert As Double
                objForm.Visible = False
                Select Case CadNr
                    Case 1 'Acad

                        ' Start above has already bound the application, so this second Start,
                        ' which also brings it forward, runs only while the object is still
                        ' Nothing.
                        If ACadObj Is Nothing Then
                            If Not (Start(Definitionen.CadNr, True, True)) Then
                                objForm.Visible = True
                                Exit Sub
                            End If
                        End If
                        ' GetPoint asks for a base point and GetDistance measures from it to a
                        ' second pick or typed value.
                        Punkt = ACadObj.ActiveDocument.Utility.GetPoint(, Sp.CAD(39))
                        DistanceWert = ACadObj.ActiveDocument.Utility.GetDistance(Punkt, Sp.CAD(40))

                    Case 2 'BricsCad
                        If BCadObj Is Nothing Then
                            If Not (Start(Definitionen.CadNr, True, True)) Then
                                objForm.Visible = True
                                Exit Sub
                            End If
                        End If
                        Punkt = BCadObj.ActiveDocument.Utility.GetPoint(, Sp.CAD(39))
                        DistanceWert = BCadObj.ActiveDocument.Utility.GetDistance(Punkt, Sp.CAD(40))
                End Select

                ' The distance is clamped to the control's range: with minimum 10 and maximum 500,
                ' a pick of 612.4 sets 500 and 4.2 sets 10.
                Dim XWert As Decimal = DistanceWert

                If XWert > objText.maximum Then
                    objText.value = objText.maximum
                ElseIf XWert < objText.minimum Then
                    objText.value = objText.minimum
                Else
                    objText.value = CDec(DistanceWert)
                End If
                objForm.Visible = True
            End If
        Catch ex As Exception
            ' The three listed error numbers only show the form again, number 5 is left without
            ' action, and any other positive number is reported.
            Select Case Err.Number
                Case -2147352567
                    objForm.Visible = True
                Case -2147467259
                    objForm.Visible = True
                Case -2145320928
                    objForm.Visible = True
                Case 5
                    'Alles Ok
                Case Is > 0
                    'Prog Fehler
                    FehlerMeldung("Eingabe_Messen")
            End Select
        End Try
    End Sub

    ''' <summary>Ermitteln des Abstands vom Beziehungspunkten</summary>
    ''' <param name="P">Gesamter Array mit Punkten</param>
    ''' <param name="aP">Anfangs Punktnummer aus dem Array</param>
    ''' <param name="eP">Ende Punktnummer aus dem Array</param>
    Public Shared Function Distance(ByRef P As Array, ByRef aP As Double, ByRef eP As Double) As Double

        ' Planar distance between rows aP and eP of the two-dimensional array P, from columns 0
        ' and 1 only; e.g. rows (1,2) and (4,6) give X 3, Y 4 and a result of 5. Errors such as an
        ' index out of range return 0 after a report.
        Try
            Dim X As Double = P(eP, 0) - P(aP, 0)
            Dim Y As Double = P(eP, 1) - P(aP, 1)
            Distance = Math.Abs(Math.Sqrt((X * X) + (Y * Y)))
        Catch ex As Exception
            Distance = 0
            FehlerMeldung("CAD_Distance")
        End Try

    End Function

    ''' <summary>Schreibt die BauStück Nr im Element</summary>
    ''' <param name="Elemet">ACAD Element</param>
    ''' <param name="TeileNr">Bau Stück Nr</param>
    ''' <param name="Maß">Halbzeug Maß</param>
    ''' <param name="Länge">Länge der Profil</param>
    ''' <param name="Breite">Breite der Profil</param>
    ''' <param name="Höhe">Höhe der Profil</param>
    ''' <returns>True=OK; False=Fehler</returns>
    Public Shared Function ASK_TeileNrSchreiben(ByVal Elemet As Object, ByVal TeileNr As String, ByVal Maß As String, ByVal Länge As Double, ByVal Breite As Double, ByVal Höhe As Double) As Boolean
        ' Attaches extended data to the entity: the application name pair ASK_PM_TEILE_NR comes
        ' first, then TeileNr and Maß as strings and Länge, Breite and Höhe as reals. Kennung and
        ' inhalt are paired by index, so both keep the same length and order. Selection is on
        ' Definitionen.CadNr, and any value other than 1 or 2 returns False.
        Try
            Select Case Definitionen.CadNr
                Case 1 'Acad
                    Dim Kennung(0 To 5) As Int16
                    Dim inhalt(0 To 5) As Object
                    Kennung(0) = 1001 : inhalt(0) = "ASK_PM_TEILE_NR"
                    Kennung(1) = 1000 : inhalt(1) = TeileNr
                    Kennung(2) = 1000 : inhalt(2) = Maß
                    Kennung(3) = 1040 : inhalt(3) = Länge
                    Kennung(4) = 1040 : inhalt(4) = Breite
                    Kennung(5) = 1040 : inhalt(5) = Höhe
                    CType(Elemet, AutoCAD.AcadEntity).SetXData(Kennung, inhalt)
                    Return True
                Case 2 'BricsCad
                    Dim Kennung(0 To 5) As Integer
                    Dim inhalt(0 To 5) As Object
                    Kennung(0) = 1001 : inhalt(0) = "ASK_PM_TEILE_NR"
                    Kennung(1) = 1000 : inhalt(1) = TeileNr
                    Kennung(2) = 1000 : inhalt(2) = Maß
                    Kennung(3) = 1040 : inhalt(3) = Länge
                    Kennung(4) = 1040 : inhalt(4) = Breite
                    Kennung(5) = 1040 : inhalt(5) = Höhe
                    CType(Elemet, BricscadDb.AcadEntity).SetXData(Kennung, inhalt)
                    Return True
            End Select
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Menü für Bus_Manager einfügen</summary>
    Public Shared Sub MenüErstellen()
        ' Builds a menu source file for group BuS_Manger with a pull-down, a toolbar and help
        ' strings, writes it to the app data folder and loads it into the running application,
        ' replacing a copy already loaded. AppPfad and AppDatenPfad are joined to file names
        ' directly, so both must end with a backslash.
        Try
            Dim AppPfad As String = Reg.Lesen("Pfad", "App") : Dim AppDatenPfad As String = Reg.Lesen("Pfad", "AppDataPfad")
            'BMP kopieren
            Dim Datei As Array = Directory.GetFiles(AppPfad, "*.BMP", System.IO.SearchOption.AllDirectories)
            Dim i As Int16
            Dim DateiName As String
            ' Every BMP below AppPfad, subfolders included, is copied flat into AppDatenPfad next
            ' to the menu file that names ASK_BUS_START.bmp and ASK_BUS_START_G.bmp; equal names
            ' overwrite each other. InStrRev is 1-based and Substring 0-based, so for
            ' C:\App\img\a.bmp InStrRev gives 11 and Substring(11) yields a.bmp.
            For i = 0 To Datei.Length - 1
                DateiName = Datei(i).ToString.Substring(InStrRev(Datei(i), "\"))
                System.IO.File.Copy(Datei(i), AppDatenPfad & DateiName, True)
            Next i

            ' The exe path gets forward slashes because it sits inside a LISP string in the menu
            ' macro.
            AppPfad = AppPfad & "BusManger16.exe"
            AppPfad = AppPfad.Replace("\", "/")
            ' AppDatenPfad becomes a base name ending in a dot; the extensions mnr, mns, mnu and
            ' cui are appended below.
            AppDatenPfad = AppDatenPfad & "BuS_Manger16."
            Dim Menuab2 As String
            ' Menuab2 closes a menu label and starts the macro; with Menuab2e a start item reads
            ' ID_TE_START [label]^C^C^P(startapp"C:/App/BusManger16.exe")(princ) ^P, where ^C^C
            ' cancels any running command first.
            Menuab2 = "]^C^C^P(startapp""" & AppPfad & """"
            Dim Menuab2e As String
            Menuab2e = ")(princ) ^P" & vbCrLf
            Dim Menuab3 As String
            ' Menuab3, Menuab4 and Menuab5 build the button syntax [_Button("name", "first.bmp",
            ' "second.bmp")] followed by the same start macro.
            Menuab3 = "[_Button("""
            Dim Menuab4 As String
            Menuab4 = """, """
            Dim Menuab5 As String
            Menuab5 = """)" & Menuab2

            Dim Head As String
            ' Head is a block of // comment lines with product name, version and SpracheNr,
            ' followed by fixed text lines.
            Head = "//  " & My.Application.Info.ProductName & " " &
                My.Application.Info.Version.ToString & " " & Definitionen.SpracheNr.ToString & vbCrLf &
                "//  Beispiel Software" & vbCrLf &
                "//  Konstruktions-Software" & vbCrLf &
                "//  12345 Musterstadt" & vbCrLf &
                "//  Musterstraße 1" & vbCrLf &
                "//  TEL:+49 (0)30 1234567" & vbCrLf &
                "//  FAX:+49 (0)30 1234568" & vbCrLf &
                "//  EMAIL: info@beispiel-software.example" & vbCrLf &
                "//  URL http://www.beispiel-software.example/" & vbCrLf &
                "//  Alle Rechte vorbehalten" & vbCrLf & vbCrLf

            Dim Menü1 As String
            ' POP1 holds the start item, a separator and an item that shows toolbar BuS_Manger.TB1
            ' through the _toolbar command.
            Menü1 = "***MENUGROUP=BuS_Manger" & vbCrLf & vbCrLf &
                "***POP1" & vbCrLf &
                "[BuS Manager]" & vbCrLf &
                "ID_TE_START [" & Sp.BuS(0) & Menuab2 & Menuab2e &
                "ID_TE_L1    [--]" & vbCrLf &
            "ID_TE_TBE   [" & Sp.CAD(9) & "]^C^C^P(command""_toolbar""""BuS_Manger.TB1""""_show""" &
                 Menuab2e

            Dim Menü5 As String
            ' TB1 is a floating toolbar placed at 100,100 with one row and a single start button.
            Menü5 = "***TOOLBARS" & vbCrLf &
            "**TB1" & vbCrLf &
             "ID_TE_TB    [_Toolbar(""" & Sp.BuS(0) & """, _Floating, _Show, 100, 100, 1)]" & vbCrLf &
             "ID_TE_START " & Menuab3 & Sp.BuS(0) & Menuab4 & "ASK_BUS_START.bmp" & Menuab4 & "ASK_BUS_START_G.bmp" & Menuab5 &
            Menuab2e

            Dim Help As String
            ' Help strings are matched to the menu items by the same IDs.
            Help = "***HELPSTRINGS" & vbCrLf &
            "ID_TE_START [" & Sp.CAD(10) & "]" & vbCrLf &
            "ID_TE_TBE   [" & Sp.CAD(11) & "]" & vbCrLf &
            "ID_TE_TB    [" & Sp.CAD(10) & "]"

            ' Older files of the same base name are removed first, so opening the mns in Append
            ' mode afterwards writes a fresh file.
            If System.IO.File.Exists(AppDatenPfad & "mnr") = True Then System.IO.File.Delete(AppDatenPfad & "mnr")
            If System.IO.File.Exists(AppDatenPfad & "mns") = True Then System.IO.File.Delete(AppDatenPfad & "mns")
            If System.IO.File.Exists(AppDatenPfad & "mnu") = True Then System.IO.File.Delete(AppDatenPfad & "mnu")
            If System.IO.File.Exists(AppDatenPfad & "cui") = True Then System.IO.File.Delete(AppDatenPfad & "cui")
            ' File number 1 is fixed, so no other file may be open under that number during this
            ' call.
            FileOpen(1, AppDatenPfad & "mns", OpenMode.Append)
            Print(1, Head & Menü1 & Menü5 & Help)
            FileClose(1)
            Select Case CadNr
                Case 1 'Acad
                    Dim Befehl As String
                    ' A group already loaded is unloaded first so that MENULOAD takes in the newly
                    ' written file.
                    For i = 0 To ACadObj.MenuGroups.Count - 1
                        If ("BuS_Manger".ToUpper() = ACadObj.MenuGroups.Item(i).Name.ToUpper()) Then
                            Befehl = "(command""_MENUUNLOAD""""BuS_Manger"") "
                            CommandSend(Befehl, False)
                            Exit For
                        End If
                    Next i
                    ' MENULOAD is sent with Filter True so the path gets forward slashes inside
                    ' the LISP string; menucmd then inserts the group's pop1 menu at menu bar
                    ' position P1.
                    Befehl = "(command""_MENULOAD""""" & AppDatenPfad & "mns"") "
                    CommandSend(Befehl, True)

                    Befehl = "(menucmd""P1=+BuS_Manger.pop1"") "
                    CommandSend(Befehl, False)
                    MsgBox(Sp.CAD(43), MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, Sp.BuS(0))
                Case 2 'BricsCad
                    Dim Befehl As String
                    For i = 0 To BCadObj.MenuGroups.Count - 1
                        If ("BuS_Manger".ToUpper() = BCadObj.MenuGroups.Item(i).Name.ToUpper()) Then
                            Befehl = "(command""_MENUUNLOAD""""BuS_Manger"") "
                            CommandSend(Befehl, False)
                            Exit For
                        End If
                    Next i
                    Befehl = "(command""_MENULOAD""""" & AppDatenPfad & "mns"") "
                    CommandSend(Befehl, True)

                    Befehl = "(menucmd""P1=+BuS_Manger.pop1"") "
                    CommandSend(Befehl, False)
                    MsgBox(Sp.CAD(44), MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, Sp.BuS(0))
            End Select
        Catch ex As Exception
            ' Any error while copying, writing or loading shows one general message.
            MsgBox(Sp.CAD(12), MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.SystemModal, Sp.BuS(0))
        End Try
    End Sub

    ''' <summary>
    ''' Writes Code to a .LSP file in the temp folder, loads it into the active drawing and then
    ''' runs Befehl, waiting for the LISP to end before removing the file. The name is TempPfad
    ''' joined directly with DateTime.Now.Ticks, so TempPfad must end with a backslash, and calls at
    ''' different moments get different names.
    ''' </summary>
    Public Shared Sub LispCodeStart(ByVal Code As String, ByVal Befehl As String, Optional ByVal FilediaAus As Boolean = False)
        Dim TempPfad As String = Reg.Lesen("Pfad", "Temp").ToString()
        Dim Pfadnamen As String = TempPfad & DateTime.Now().Ticks.ToString & ".LSP"
        'CMDECHO' ausschallten

        ParameterSet("CMDECHO", 0)

        ' FILEDIA 0 makes file commands in the loaded code ask on the command line instead of
        ' opening dialogs.
        If FilediaAus Then
            ParameterSet("FILEDIA", 0)
        End If

        ' A leftover file of the same name is removed before Code is written with
        ' Encoding.Default.
        If File.Exists(Pfadnamen) = True Then File.Delete(Pfadnamen)
        File.WriteAllText(Pfadnamen, Code, System.Text.Encoding.Default)
        Select Case CadNr
            Case 1 'Acad

            Case 2 'BricsCad]
                ' For BricsCAD an extra Escape goes out before the load, besides the one
                ' CommandSend itself sends for each command.
                CommandSend(Chr(27), False)

        End Select
        ' Filter True makes the temp path usable inside the LISP string. CAD runs the load later,
        ' so the file is deleted only after the wait below.
        CommandSend("(load""" & Pfadnamen & """)(princ) ", True)

        ' Befehl runs without the CMDECHO prefix, and LispDias makes LispBefehlSend wait for
        ' EndLisp or LispCancelled, up to its fixed number of rounds.
        LispBefehlSend(Befehl & " ", BefehlEnde.LispDias, False)

        If File.Exists(Pfadnamen) = True Then File.Delete(Pfadnamen)
    End Sub

    ''' <summary>Macht abfrage nach einem gewisen befehl in cad, befehl wird zumbeispiel 3 mal gestartet bevord cad wieder reagieren kann.</summary>
    ''' <param name="Befehl">Befehl der ausgeführt werden soll</param>
    ''' <param name="BefehlsEnde">Nach welcher meldung soll gewartet werden?</param>
    ''' <param name="mitEchoBefehl">Soll der befehl "CMDECHO" der echo deativieren</param>
    Public Shared Function LispBefehlSend(ByVal Befehl As String, Optional ByVal BefehlsEnde As Short = BefehlEnde.Sofort, Optional ByVal mitEchoBefehl As Boolean = True) As Short
        ' Sends Befehl to the active drawing and polls until the event chosen by BefehlsEnde
        ' arrives: Sofort ends after one round, LispDias waits for LispWeiter, befehlUnterbrechen
        ' for CommWeiter.
        Dim Weiter As Boolean
        ' linie bounds the wait: it is tested before being decremented, from 40 down to -1, so the
        ' loop ends after at most 42 Anhalten(0.5) calls even when no event comes.
        Dim linie As Short = 40

        ' Start with a drawing check: without an open drawing nothing is sent and nothing is
        ' waited for.
        If Start(CadNr, True, True) Then
            Weiter = False
            ' Both flags are cleared before sending so events from an earlier command cannot end
            ' this wait.
            LispWeiter = False
            CommWeiter = False

            If mitEchoBefehl = True Then
                ' With mitEchoBefehl the echo is switched on in front of the text, e.g. "(foo) "
                ' becomes "(setvar"CMDECHO"1)(foo) ".
                Befehl = "(setvar""CMDECHO""1)" & Befehl
            End If

            Select Case CadNr
                Case 1 'Acad
                    ' Assigning the WithEvents field before SendCommand connects the handlers
                    ' below, so events raised during this command are caught.
                    AcadEventsLisp = ACadObj
                    ACadObj.ActiveDocument.SendCommand(Befehl)
                Case 2 'BricsCad
                    BcadEventsLisp = BCadObj
                    BCadObj.ActiveDocument.SendCommand(Befehl)
            End Select

            Do While Not (Weiter)
                Select Case BefehlsEnde
                    Case BefehlEnde.Sofort
                        Weiter = True
                    Case BefehlEnde.LispDias
                        Weiter = LispWeiter
                    Case BefehlEnde.befehlUnterbrechen
                        Weiter = CommWeiter
                End Select
                Anhalten(0.5)
                If linie < 0 Then Weiter = True
                linie -= 1
            Loop
            ' Clearing both fields disconnects the handlers until the next call.
            AcadEventsLisp = Nothing
            BcadEventsLisp = Nothing
        End If
    End Function

    ''' <summary>
    ''' Set only while LispBefehlSend waits; their EndCommand, EndLisp and LispCancelled handlers
    ''' feed the flags below.
    ''' </summary>
    Private Shared WithEvents AcadEventsLisp As AutoCAD.AcadApplication

    Private Shared WithEvents BcadEventsLisp As BricscadApp.AcadApplication

    ''' <summary>
    ''' LispWeiter turns True on EndLisp or LispCancelled, CommWeiter on EndCommand; the BricsCAD
    ''' LispCancelled handler sets both, the AutoCAD one only LispWeiter.
    ''' </summary>
    Private Shared LispWeiter As Boolean
    Private Shared CommWeiter As Boolean

    ''' <summary>
    ''' Any command end counts, whatever CommandName is.
    ''' </summary>
    Private Shared Sub AcadEventsLisp_EndCommand(ByVal CommandName As String) Handles AcadEventsLisp.EndCommand
        CommWeiter = True
    End Sub

    Private Shared Sub AcadEventsLisp_EndLisp() Handles AcadEventsLisp.EndLisp
        LispWeiter = True
    End Sub

    ''' <summary>
    ''' A cancelled LISP also ends a LispDias wait, so a failing load does not hold the loop until
    ''' the round limit.
    ''' </summary>
    Private Shared Sub AcadEventsLisp_LispCancelled() Handles AcadEventsLisp.LispCancelled
        LispWeiter = True
    End Sub

    Private Shared Sub BcadEventsLisp_EndCommand(ByVal CommandName As String) Handles BcadEventsLisp.EndCommand
        CommWeiter = True
    End Sub

    Private Shared Sub BcadEventsLisp_EndLisp() Handles BcadEventsLisp.EndLisp
        LispWeiter = True
    End Sub

    Private Shared Sub BcadEventsLisp_LispCancelled() Handles BcadEventsLisp.LispCancelled
        LispWeiter = True
        CommWeiter = True
    End Sub

End Class
End Namespace
