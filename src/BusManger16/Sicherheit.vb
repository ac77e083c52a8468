Imports System.Management
Namespace BusManger16 'neu 13_05_02_16
''' <summary>
''' Shared helpers that decide which edition the program runs as and adapt the main form to it;
''' VersionsArt writes the results into VersionsNr, SpracheNr and CadNr, and Versionstext turns a
''' VersionsNr into display text.
''' </summary>
Friend Class Sicherheit


    ''' <summary>
    ''' Sets VersionsNr from the command line or from the stored codes, then shows or locks controls
    ''' on BuS to match. With no arguments the stored AKCODE is checked first, so a matching AKCODE
    ''' gives 2 even when RECODE also matches. With three arguments the choice comes only from the
    ''' arguments.
    ''' </summary>
    Public Shared Sub VersionsArt()
        Dim AkCode As String
        Dim AnCode As String
        Dim Ww As Array = Nothing
        Dim ProgLinie As String
        Dim RegCode As String
        Dim Hilfsstring As String
        Try
            Select Case My.Application.CommandLineArgs.Count
                Case 0
                    ' Both expected codes come from the same AnCode, so they change whenever the
                    ' disk serial number that AnCodeErstellen reads changes.
                    AnCode = AnCodeErstellen()
                    RegCode = RegCodeErstellen(AnCode)
                    AkCode = AkCodeErstellen(AnCode)
                    If Reg.Lesen("BuS", "AKCODE") = AkCode Then
                        VersionsNr = 2
                    ElseIf Reg.Lesen("BuS", "RECODE") = RegCode Then
                        VersionsNr = 1
                    Else
                        VersionsNr = 0
                    End If
                    ' CInt throws on a stored value that is not numeric; the Catch then sets
                    ' VersionsNr to 0, and the UI changes below are skipped.
                    SpracheNr = CInt(Reg.Lesen("Einstellungen", "SpracheNr"))
                    CadNr = CInt(Reg.Lesen("Einstellungen", "CadNr"))
                Case 3 'Установка новой версии
                    ProgLinie = "|WDD})XC!G|!"
                    ' The first argument must be the fixed prefix plus one of four suffixes. On
                    ' any other value only a message is shown, and VersionsNr keeps whatever it
                    ' held before.
                    Select Case My.Application.CommandLineArgs.Item(0).ToString
                        Case ProgLinie + "PMDEMO" 'Hence von anderen (PM)
                            VersionsNr = 11
                        Case ProgLinie + "PMVOLL" 'Hence von anderen
                            VersionsNr = 12
                        Case ProgLinie + "AMDEMO" 'Hence von anderen(AM)
                            VersionsNr = 21
                        Case ProgLinie + "AMVOLL" 'Hence von anderen
                            VersionsNr = 22
                        Case Else
                            MsgBox("Fehler: Ersten Parameter ist falsch")
                    End Select
                    Hilfsstring = My.Application.CommandLineArgs.Item(1).ToString
                    ' Only "0" and "1" are accepted and stored. Any other value leaves SpracheNr
                    ' and the stored setting unchanged.
                    If Hilfsstring = "0" Then
                        SpracheNr = 0
                        Reg.Schreiben("Einstellungen", "SpracheNr", SpracheNr)
                    ElseIf Hilfsstring = "1" Then
                        SpracheNr = 1
                        Reg.Schreiben("Einstellungen", "SpracheNr", SpracheNr)
                    Else
                        MsgBox("Fehler: Zweiter Parameter ist falsch")
                    End If
                    Hilfsstring = My.Application.CommandLineArgs.Item(2).ToString
                    If Hilfsstring = "0" Then
                        CadNr = 0
                        Reg.Schreiben("Einstellungen", "CadNr", 0)
                    ElseIf Hilfsstring = "1" Then
                        CadNr = 1
                        Reg.Schreiben("Einstellungen", "CadNr", 1)
                    ElseIf Hilfsstring = "2" Then
                        CadNr = 2
                        Reg.Schreiben("Einstellungen", "CadNr", 2)
                    Else
                        MsgBox("Fehler: Dritter Parameter ist falsch")
                    End If
                ' With one, two or more than three arguments, nothing is read or stored, and
                ' VersionsNr keeps its previous value.
                Case Else
                    MsgBox("Fehler: Anzahl der Parameter stimmt nicht (VersionsArt)")
            End Select

            Select Case VersionsNr
                Case 0 'Demo (01)
                    BuS.mnuTsDemo.Visible = True 'Test-------------
                    ' After 2016 the demo is marked as expired with -1, and only the demo menu
                    ' change above is applied.
                    If Date.Now.Year > 2016 Then
                        VersionsNr = -1 'Falls Demo anläuft
                    End If
                Case 1 'Registrier (02)
                    BuS.mnuTsDemo.Visible = True 'Test-------------
                    ' After 2017 the registered state falls back to 0. The Case 0 branch is not
                    ' run again in this call, so the registration controls stay enabled.
                    If Date.Now.Year > 2017 Then
                        VersionsNr = 0 'Falls Demo anläuft
                    Else
                        BuS.regRegCodeW.ForeColor = Color.Black
                        BuS.regRegCodeW.PasswordChar = "*"
                        BuS.regRegCodeW.Enabled = False
                        BuS.regRegB.Enabled = False
                    End If
                Case 2 'Volle Version (03)
                    BuS.mnuTsDemo.Visible = False 'Test-------------
                    BuS.RegPanel.Visible = False
                    ' A stored mnuTsWahl of 1 is reset to 0.
                    If Reg.Lesen("BuS", "mnuTsWahl") = 1 Then
                        Reg.Schreiben("BuS", "mnuTsWahl", 0)
                    End If
                    BuS.regRegCodeW.ForeColor = Color.Black
                    BuS.regRegCodeW.PasswordChar = "*"
                    BuS.regRegCodeW.Enabled = False
                    BuS.regRegB.Enabled = False
                    BuS.regAkCodeW.ForeColor = Color.Black
                    BuS.regAkCodeW.PasswordChar = "*"
                    BuS.regAkCodeW.Enabled = False
                    BuS.regAkaB.Enabled = False
                    BuS.TimerWerbung.Stop()
                    BuS.mnuTsDemo.Visible = False 'Test-------------15.04.24
                Case 11, 12, 21, 22 'Hech (07.11.2022)
                    BuS.mnuTsDemo.Visible = False 'Test-------------  BuS.
                    BuS.RegPanel.Visible = False
                    If Reg.Lesen("BuS", "TsErw") Then
                        BuS.mnuTsTeEiIn(1)
                    End If
                    BuS.CAD_Menü.Enabled = False  '---------- 20.04.24
                    BuS.mnuTsDemo.Enabled = False '---------- 20.04.24
                    BuS.TimerWerbung.Stop()
                    BuS.mnuTsDemo.Visible = False 'Test-------------15.04.24
            End Select
        Catch Ex As Exception
            VersionsNr = 0
        End Try
    End Sub
    ''' <summary>
    ''' Builds "ANBS16-" plus three dash-separated groups of letters from the serial number of the
    ''' first local fixed disk (DriveType 3). Returns "" when there is no such disk, and a
    ''' "#"-prefixed error text when the query or the conversion fails.
    ''' </summary>
    Public Shared Function AnCodeErstellen() As String
        Dim VSNr As String = ""
        Try
            Dim retval As String = ""
            Dim i As Short
            Dim query As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_LogicalDisk")
            For Each queryObj As System.Management.ManagementObject In (query.Get())
                If queryObj("DriveType") = 3 Then 'Nur Festplatten 3 = Festplatte für Ziel
                    VSNr = queryObj("VolumeSerialNumber") ' is Hexa Sonst Dez
                    ' The serial number is parsed as hexadecimal. For example, "1A2B3C4D" becomes
                    ' 439041101 and is then padded to "000439041101".
                    VSNr = Convert.ToInt64(VSNr, 16)      ' Welche Basis Serial Number .
                    VSNr = VSNr.ToString.PadLeft(12, "0") ' Bis 12 stellen auffüllen mit "0"
                    If VSNr.Length <= 12 Then             ' falls stellen größer als  12
                        Exit For
                    Else                                  ' nimm die letzen 12 stellen.
                        VSNr = VSNr.Substring(VSNr.Length - 12, 12)
                        Exit For
                    End If
                End If
            Next
            If VSNr = "" Then
                Return ""
            End If
            ' Walks the 12 digits from last to first. Each digit d at position i becomes Chr(d +
            ' 64 + i), so the result is always a letter from A to U. A dash goes before positions
            ' 8 and 4. For "000439041101" this gives "MKKJ-LGOH-HCBA".
            For i = 12 To 1 Step -1             ' AnCorde erzeugen Zahl + 64+Stellennummer = Char | "123456" > "4CEGIK"
                If i = 4 Or i = 8 Then retval = retval + "-"
                retval = retval + Chr(Mid(VSNr, i, 1) + 64 + i)
            Next i
            Return "ANBS16-" + retval
        Catch ex As Exception
            Return "# / " + VSNr + " / " + Err.Description   'Falls Disk nicht gefunden
        End Try
    End Function
    ''' <summary>
    ''' Reads AnCode backwards from its last character down to index 7, which skips the 7-character
    ''' "ANBS16-" prefix. Each letter is shifted by the next entry of RCHash. If adding the shift
    ''' would pass 90 ("Z"), it is subtracted instead. For example, a last letter "A" becomes "F"
    ''' (65+5). Dashes are copied and do not advance j. If AnCode has 7 characters or fewer, only
    ''' the prefix is returned. AnCode is not modified.
    ''' </summary>
    Public Shared Function AkCodeErstellen(ByRef AnCode As String) As String
        'Von RegCode erzeugen
        Dim AkCode As String = ""
        Dim Ch As String
        Dim i As Short
        Dim j As Short
        Dim RCHash(11) As Short
        RCHash(0) = 5 : RCHash(1) = 9 : RCHash(2) = 6 : RCHash(3) = 3 : RCHash(4) = 10 : RCHash(5) = 1 : RCHash(6) = 2 : RCHash(7) = 7 : RCHash(8) = 8 : RCHash(9) = 11 : RCHash(10) = 4 : RCHash(11) = 12
        AkCode = "AKBS16-"
        j = 0
        For i = AnCode.Length - 1 To 7 Step -1
            Ch = AnCode.Substring(i, 1)
            If Ch = "-" Then
                AkCode += "-"
            Else
                If Asc(Ch) + RCHash(j Mod 12) > 90 Then
                    AkCode += Chr(Asc(Ch) - RCHash(j Mod 12))
                Else
                    AkCode += Chr(Asc(Ch) + RCHash(j Mod 12))
                End If
                j += 1
            End If
        Next
        Return AkCode
    End Function
    ''' <summary>
    ''' Works the same way as AkCodeErstellen but uses its own shift table and the "REBS16-" prefix,
    ''' so the two codes derived from one AnCode differ. For example, a last letter "A" becomes "E"
    ''' (65+4).
    ''' </summary>
    Public Shared Function RegCodeErstellen(ByRef AnCode As String) As String
        'Von AnCode erzeugen
        Dim RegCode As String = ""
        Dim Ch As String
        Dim i As Short
        Dim j As Short
        Dim RCHash(11) As Short
        RCHash(0) = 4 : RCHash(1) = 5 : RCHash(2) = 7 : RCHash(3) = 3 : RCHash(4) = 12 : RCHash(5) = 9 : RCHash(6) = 8 : RCHash(7) = 12 : RCHash(8) = 2 : RCHash(9) = 6 : RCHash(10) = 7 : RCHash(11) = 11
        RegCode = "REBS16-"
        j = 0
        For i = AnCode.Length - 1 To 7 Step -1
            Ch = AnCode.Substring(i, 1)
            If Ch = "-" Then
                RegCode += "-"
            Else
                If Asc(Ch) + RCHash(j Mod 12) > 90 Then
                    RegCode += Chr(Asc(Ch) - RCHash(j Mod 12))
                Else
                    RegCode += Chr(Asc(Ch) + RCHash(j Mod 12))
                End If
                j += 1
            End If
        Next
        Return RegCode
    End Function
    ''' <summary>
    ''' Maps a VersionsNr to its entry in Si. -1 joins Si(0) and Si(8) with a line break. Any number
    ''' not listed returns "".
    ''' </summary>
    Public Shared Function Versionstext(ByVal VersionsNr As Short) As String
        Versionstext = ""
        Select Case VersionsNr
            Case -1
                Versionstext = Si(0) & vbCrLf & Si(8)
            Case 0
                Versionstext = Si(1)
            Case 1
                Versionstext = Si(2)
            Case 2
                Versionstext = Si(3)
            Case 11
                Versionstext = Si(4)
            Case 12
                Versionstext = Si(5)
            Case 21
                Versionstext = Si(6)
            Case 22
                Versionstext = Si(7)
        End Select
    End Function
End Class
End Namespace
