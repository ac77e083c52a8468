' Handles the main form's window behaviour and converts CAD outlines into regions. It keeps the
' maximize toolbar icon in step with the window state, brings the form to the front, opens the
' settings tab, and minimizes the form while remembering the previous state. WSmin and WSvor share
' FensterVorBib, so WSmin must run before WSvor can restore that state. Umwandeln2Din3D picks the
' CAD application object from Definitionen.CadNr (1 or 2) and replaces the input entity with a
' region on the same layer.
Imports System.Management
Imports Microsoft.VisualBasic.Interaction

Imports System.Runtime.InteropServices




Namespace BusManger16
Partial Friend Class BuS
    Inherits System.Windows.Forms.Form

#Region "AllgemeinPublicWerte"

#End Region

#Region "Funktionen"

    ''' <summary>
    ''' Only Normal and Maximized change the image, so a minimized window leaves the icon as it was.
    ''' </summary>
    Private Sub mnuTsMaxAk()
        Select Case WindowState
            Case FormWindowState.Normal
                mnuTsMax.Image = My.Resources.mnuTsMax0
            Case FormWindowState.Maximized
                mnuTsMax.Image = My.Resources.mnuTsMax1
        End Select
    End Sub

    ''' <summary>
    ''' Converts only when the last underscore-separated layer segment matches the requested kind:
    ''' "01" for an outer contour and "02" otherwise. For example, layer "Teil_A_01" with
    ''' Außenkontur True is converted. The result is Nothing when the layer does not match, when the
    ''' object type or CadNr is not handled, when a polyline is open, or when an exception is
    ''' swallowed. On success the input entity is deleted.
    ''' </summary>
    Private Function Umwandeln2Din3D(ByVal obj As Object, ByVal Außenkontur As Boolean)
        Dim geändert As Boolean
        Dim obj2
        Try
            Dim LayerTeile As Array = obj.Layer.ToString.Split("_")
            ' The layer name is read here because in the polyline branches obj is deleted before
            ' the new region needs the name.
            Dim LayerName = obj.Layer.ToString
            If Außenkontur And LayerTeile(LayerTeile.Length - 1) = "01" Then geändert = True
            If Not Außenkontur And LayerTeile(LayerTeile.Length - 1) = "02" Then geändert = True
            If geändert = True Then
                Select Case Definitionen.CadNr
                    Case 1
                        Select Case obj.ObjectName
                            Case "AcDb2dPolyline", "AcDbPolyline"
                                Dim objX As Object, objC As Array, oj() As AutoCAD.AcadObject
                                ' An open polyline cannot bound a region, so the function leaves
                                ' early and returns Nothing.
                                If Not obj.Closed Then Exit Function
                                ' The polyline is exploded into segments, which become the region
                                ' boundary. The source polyline and then the segments are deleted,
                                ' so only the region is left.
                                objX = obj.explode
                                obj.delete()
                                ReDim oj(objX.Length - 1)
                                For i As Int16 = 0 To objX.Length - 1
                                    oj(i) = objX(i)
                                Next
                                objC = Definitionen.ACadObj.ActiveDocument.ModelSpace.AddRegion(oj)
                                objC(0).Layer = LayerName
                                objC(0).Update()
                                obj2 = objC(0)
                                For i As Int16 = 0 To objX.Length - 1
                                    oj(i).delete()
                                Next
                            Case "AcDbCircle"
                                Dim objC As Array, oj(0) As Object
                                ' The circle on its own is the boundary and is deleted only after
                                ' the region exists.
                                oj(0) = obj
                                objC = Definitionen.ACadObj.ActiveDocument.ModelSpace.AddRegion(oj)
                                objC(0).Layer = LayerName
                                objC(0).Update()
                                obj.delete()
                                obj2 = objC(0)
                            Case "AcDbRegion"
                                ' An existing region is not rebuilt. A copy takes its place and
                                ' the original is deleted.
                                obj2 = obj.copy
                                obj.delete()
                        End Select
                    Case 2
                        Select Case obj.ObjectName
                            Case "AcDb2dPolyline", "AcDbPolyline"
                                ' Unlike the CadNr 1 branch, an open polyline just skips the
                                ' block, which gives the same Nothing result.
                                If obj.Closed Then

                                    Dim objX = obj.explode
                                    obj.delete()
                                    Dim oj(objX.Length - 1) As BricscadDb.AcadObject
                                    For i As Int16 = 0 To objX.Length - 1
                                        oj(i) = objX(i)
                                    Next
                                    Dim objC As Array = Definitionen.BCadObj.ActiveDocument.ModelSpace.AddRegion(oj)
                                    objC(0).Layer = LayerName
                                    objC(0).Update()
                                    obj2 = objC(0)
                                    obj2.Layer = LayerName
                                    For i As Int16 = 0 To objX.Length - 1
                                        oj(i).delete()
                                    Next
                                End If
                            Case "AcDbCircle"
                                Dim oj(0) As BricscadDb.AcadObject
                                oj(0) = obj

                                Dim objC As Array = Definitionen.BCadObj.ActiveDocument.ModelSpace.AddRegion(oj)
                                objC(0).Layer = LayerName
                                objC(0).Update()
                                obj.delete()
                                obj2 = objC(0)
                            Case "AcDbRegion"
                                obj2 = obj.copy
                                obj.delete()
                        End Select
                End Select
            End If
        Catch ex As Exception
        End Try


        Return obj2
    End Function
    ''' <summary>
    ''' Stores the extended toolbar flag and settings tab index 1 in the registry, ticks both menu
    ''' items and refreshes the toolbar before selecting the tab.
    ''' </summary>
    Sub EinstellungenÖffnen()
        Reg.Schreiben(Key, "TsErw", True)
        mnuTsEin.Checked = True
        mnuTsErw.Checked = True
        mnuTsErwAk()
        mnuTsTeEiIn(2)
        Reg.Schreiben("Einstellungen", "TabIndex", 1)
        Einstellung.SelectedIndex = 1
        BsFu.Anhalten(0.2)
    End Sub
    Sub BuSinVordergrund()
        Me.Visible = True
        Try
            ' A minimized window is restored first, so that the refresh and activation act on a
            ' visible window.
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            Me.Refresh()
            BsFu.Anhalten(0.5)
            ' AppActivate finds the window by its title text, and any failure here is swallowed by
            ' the empty Catch.
            AppActivate(Me.Text)
            Me.Refresh()
            Me.Focus()
        Catch ex As Exception
        End Try

    End Sub
    Sub WSmin()
        ' WSvor restores whatever FensterVorBib holds, so calling it without an earlier WSmin uses
        ' a stale or default value.
        FensterVorBib = Me.WindowState
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Sub WSvor()
        Me.WindowState = FensterVorBib
    End Sub

#End Region

End Class
End Namespace
