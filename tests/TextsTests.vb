''' <summary>
''' Checks the switch between German and English, that the choice is kept across a restart, and that
''' every text table has an entry in both languages. The first test clicks the language menu items
''' and reads the title, tooltips, grid headers, a settings tab and combo items. The second sets the
''' global language number itself, reloads through AktuelleSpracheEinlesen, and reads every public
''' field of Sp by reflection.
''' </summary>
Public Class TextsTests

    <Fact>
    Public Sub EnglishSwitchesTheShownTextsAndIsKeptForTheNextStart()
        Ui.Start()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   ' A cleared registry starts in German.
                   Assert.True(m.Sprache_D.Checked)
                   Assert.Equal("Hilfe", m.mnuTsHilf.ToolTipText)
                   ' The open window is relabelled at once, without a restart.
                   m.Sprache_E.PerformClick()
                   Assert.StartsWith("B&S Manager 16 - Demo version", m.Text)
                   Assert.Equal("Help", m.mnuTsHilf.ToolTipText)
                   Assert.Equal("Insert", m.mnuDiaEinfügen.Text)
                   Assert.Equal("Folder", m.SVL.Columns("SVL_Bezeichnung").HeaderText)
                   Assert.Equal("Page", m.SNL.Columns("SNL_SP1").HeaderText)
                   Assert.Equal("Language", Tab(m, 0))
                   Assert.Equal("Insertion unit:", m.InsUnitsT.Text)
               End Sub)
        Ui.Restart()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Assert.True(m.Sprache_E.Checked)
                   Assert.Equal("Help", m.mnuTsHilf.ToolTipText)
                   Assert.Equal("Millimeters", m.InsUnits.Items(4))
                   ' Switching back works on the same open window.
                   m.Sprache_D.PerformClick()
                   Assert.Equal("Hilfe", m.mnuTsHilf.ToolTipText)
                   Assert.Equal("Verzeichnis", m.SVL.Columns("SVL_Bezeichnung").HeaderText)
                   Assert.Equal("Sprache", Tab(m, 0))
               End Sub)
    End Sub

    ''' <summary>Title of a settings tab (the tab control is private).</summary>
    Private Shared Function Tab(ByVal m As Form, ByVal index As Integer) As String
        ' The search includes nested controls and takes the first match. If no control has that
        ' name, indexing the empty result throws.
        Return CType(m.Controls.Find("Einstellung", True)(0), TabControl).TabPages(index).Text
    End Function

    ''' <summary>Every index has a text in both languages (Nothing only where no code reads it).</summary>
    <Fact>
    Public Sub EveryTextExistsInBothLanguages()
        ' Needs no started window, because it only reloads the text tables.
        Ui.Run(Sub()
                   ' The language number is restored in Finally, so a failing reload does not
                   ' leave later tests in the other language.
                   Dim alt As Short = SpracheNr
                   Dim texte(1) As Dictionary(Of String, String())
                   Try
                       For nr As Short = 0 To 1
                           SpracheNr = nr
                           AktuelleSpracheEinlesen()
                           ' The snapshot is taken right after each reload, so index 0 holds
                           ' German and index 1 English.
                           texte(nr) = GetType(Sp).GetFields().ToDictionary(Function(f) f.Name, Function(f) CType(f.GetValue(Nothing), String()))
                       Next
                   Finally
                       SpracheNr = alt
                       AktuelleSpracheEinlesen()
                   End Try
                   For Each name As String In texte(0).Keys
                       Dim de As String() = texte(0)(name), en As String() = texte(1)(name)
                       Assert.True(de.Length = en.Length, "Sp." & name & ": German and English differ in length")
                       For i As Integer = 0 To de.Length - 1
                           ' A Nothing in German must also be Nothing in English; otherwise both
                           ' must be non-empty. For example, "Hilfe" paired with "" fails, and
                           ' Nothing paired with "Help" fails too.
                           Dim ok As Boolean = If(de(i) Is Nothing, en(i) Is Nothing, de(i) <> "" AndAlso en(i) <> "")
                           Assert.True(ok, "Sp." & name & "(" & i & ") is missing in one language")
                       Next
                   Next
               End Sub)
    End Sub
End Class
