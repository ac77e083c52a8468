' Stand-in for GetObject, compiled with the program: this machine's VB runtime has no running
' object table, so GetObject(, class) always fails here. When a class with that ProgId sits in a
' DLL beside the program (the CAD stand-in), GetObject attaches to its running instance;
' everything else goes on to the runtime's GetObject unchanged.
Namespace BusManger16
Module GetObjectStandIn
    Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName = "" And [Class] <> "" Then
            Dim Ordner As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
            For Each Datei In IO.Directory.GetFiles(Ordner, "*.dll")
                Dim Typen As Type()
                Try
                    Typen = Reflection.Assembly.LoadFrom(Datei).GetTypes()
                Catch ex As Exception
                    Continue For
                End Try
                For Each t In Typen
                    Dim p = CType(Attribute.GetCustomAttribute(t, GetType(Runtime.InteropServices.ProgIdAttribute)), Runtime.InteropServices.ProgIdAttribute)
                    If p IsNot Nothing AndAlso String.Equals(p.Value, [Class], StringComparison.OrdinalIgnoreCase) Then
                        Dim Laufend = t.GetMethod("Laufend", Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.FlattenHierarchy)
                        Dim o = If(Laufend Is Nothing, Nothing, Laufend.Invoke(Nothing, New Object() {[Class]}))
                        If o IsNot Nothing Then Return o
                    End If
                Next
            Next
        End If
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
End Namespace
