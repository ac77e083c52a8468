Namespace BusManger16
''' <summary>
''' The program's settings in the registry: Lesen, Schreiben and Vorgabe under
''' AppKeyLOCAL &amp; AppSubKey &amp; section, the Ask variants under AppKeyRegName &amp; section (the
''' customer data shared with the other programs).
''' </summary>
Class Reg

    Public Shared Function Lesen(ByVal Abschnitt As String, ByVal Namen As String) As Object
        Return Microsoft.Win32.Registry.GetValue(AppKeyLOCAL & AppSubKey & Abschnitt, Namen, Nothing)
    End Function

    ''' <summary>An enum value (such as the window state) is stored as its number.</summary>
    Public Shared Sub Schreiben(ByVal Abschnitt As String, ByVal Namen As String, ByVal Wert As Object)
        If TypeOf Wert Is [Enum] Then Wert = CInt(Wert)
        Microsoft.Win32.Registry.SetValue(AppKeyLOCAL & AppSubKey & Abschnitt, Namen, Wert)
    End Sub

    ''' <summary>Writes the value only when none is stored yet.</summary>
    Public Shared Sub Vorgabe(ByVal Abschnitt As String, ByVal Namen As String, ByVal Wert As Object)
        If Lesen(Abschnitt, Namen) Is Nothing Then Schreiben(Abschnitt, Namen, Wert)
    End Sub

    Public Shared Function AskLesen(ByVal Abschnitt As String, ByVal Namen As String) As Object
        Return Microsoft.Win32.Registry.GetValue(AppKeyRegName & Abschnitt, Namen, Nothing)
    End Function

    Public Shared Sub AskSchreiben(ByVal Abschnitt As String, ByVal Namen As String, ByVal Wert As Object)
        Microsoft.Win32.Registry.SetValue(AppKeyRegName & Abschnitt, Namen, Wert)
    End Sub

    Public Shared Sub AskVorgabe(ByVal Abschnitt As String, ByVal Namen As String, ByVal Wert As Object)
        If AskLesen(Abschnitt, Namen) Is Nothing Then AskSchreiben(Abschnitt, Namen, Wert)
    End Sub

End Class
End Namespace
