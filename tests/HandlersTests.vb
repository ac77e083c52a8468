''' <summary>
''' The toolbar, info text and settings controls, driven as a user does through the running
''' program.
''' </summary>
Public Class HandlersTests

    ''' <summary>
    ''' A new folder with page "S" of 2 × 2 slots, slots 0 and 2 filled (PB1 and PB9), added to the
    ''' folder list, which selects it. Returns the slots' name stem.
    ''' </summary>
    Private Shared Function Bibliothek() As String
        Dim ordner As String = Ui.NewFolder()
        ' The stem is the folder, BuS.DateiKennung and the page name "S" followed by "_". The page
        ' file is stem & ".TXT", and slot n's files are stem & a five-digit number & extension, so
        ' slot 2's picture is ...S_00002.WMF.
        Dim seite As String = ordner & BuS.DateiKennung & "S_"
        ' The seven lines are the page name, a timestamp, three "False" options and then 2 and 2,
        ' matching the 2 × 2 page described above.
        IO.File.WriteAllLines(seite & ".TXT", {"S", Date.Now.ToString, "False", "False", "False", "2", "2"})
        For Each n As String In {"00000", "00002"}
            ' Each filled slot gets a copy of the program's Error.wmf as its picture and an empty
            ' .DWG beside it; the image assertions later depend on that picture file.
            IO.File.Copy(Reg.Lesen("Pfad", "App") & "Error.wmf", seite & n & ".WMF")
            IO.File.WriteAllText(seite & n & ".DWG", "")
        Next
        ' The trailing backslash is removed before adding. Adding the folder selects it, so its
        ' page "S" is what the caller sees next.
        Ui.Run(Sub() Ui.Main.SeitenVerzeichnisHinzu(ordner.TrimEnd("\"c)))
        Return seite
    End Function

    <Fact>
    Public Sub InfoTextIsSavedMovedCopiedPastedAndDeleted()
        Ui.Start()
        Dim seite As String = Bibliothek()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   ' Right after loading, slot 0's box is the selected one, and with no edits yet
                   ' the save item stays disabled.
                   Assert.Same(m.PB1, m.DiaSelectObj)
                   Assert.False(m.mnuTeSichern.Enabled)
                   m.InfoEditTeileText.Text = "Winkel"
                   m.InfoEditTeileNr.Text = "W-1"
                   m.InfoEditTeileMaß.Text = "20"
                   ' Any change to the three info fields enables saving.
                   Assert.True(m.mnuTeSichern.Enabled)
                   ' The Yes answer is set before the click so it is ready when the save prompts;
                   ' its text is checked after the click.
                   Dim box = Ui.Answer(MsgBoxResult.Yes)
                   m.mnuTeSichern.PerformClick()
                   Assert.Equal(Sp.Te(8), box.Text)
                   ' The three fields are stored joined by "|" in a .INFO file named after slot
                   ' 0's stem.
                   Assert.Equal("Winkel|W-1|20", IO.File.ReadAllText(seite & "00000.INFO"))
                   Assert.False(m.mnuTeSichern.Enabled)

                   m.mnuTeKopieren.PerformClick()
                   ' Stepping back from slot 0 reaches slot 2, the only other filled slot. Slot 2
                   ' has no .INFO yet, so its fields come up empty.
                   m.mnuTeBack.PerformClick()
                   Assert.Same(m.PB9, m.DiaSelectObj)
                   Assert.Equal("", m.InfoEditTeileText.Text)
                   ' A paste counts as an unsaved change, so Next prompts to save first; Yes
                   ' writes slot 2's .INFO before the selection moves on to PB1.
                   m.mnuTeEinfügen.PerformClick()
                   Assert.True(m.mnuTeSichern.Enabled)
                   box = Ui.Answer(MsgBoxResult.Yes)
                   m.mnuTeNext.PerformClick()
                   Assert.Equal(Sp.Te(8), box.Text)
                   Assert.Equal("Winkel|W-1|20", IO.File.ReadAllText(seite & "00002.INFO"))
                   Assert.Same(m.PB1, m.DiaSelectObj)

                   ' Deleting removes slot 0's .INFO file, clears the fields and disables the
                   ' delete item, since the slot has no text left.
                   m.mnuTeLöschen.PerformClick()
                   Assert.False(IO.File.Exists(seite & "00000.INFO"))
                   Assert.Equal("", m.InfoEditTeileNr.Text)
                   Assert.False(m.mnuTeLöschen.Enabled)

                   ' With all of slot 2's files gone from disk, the list refresh must leave PB9
                   ' without a picture.
                   For Each endung As String In {".WMF", ".DWG", ".INFO"}
                       IO.File.Delete(seite & "00002" & endung)
                   Next
                   ' The old image is kept so it can be checked after the refresh.
                   Dim alt As Image = m.PB9.Image
                   Assert.NotNull(alt)
                   m.mnuTeRefListe.PerformClick()
                   Assert.Null(m.PB9.Image)
                   ' The refresh releases the picture it replaces.
                   Assert.Throws(Of ArgumentException)(Function() alt.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub ToolbarSwitchesViewAndPanelsAndActsOnTheLists()
        Ui.Start()
        Dim seite As String = Bibliothek()
        ' A second folder is added while the first one's stem is kept. The second folder ends up
        ' selected.
        Bibliothek()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   ' Collapsed view: the drop-downs choose the first new folder, then after a new
                   ' page its page "S" again.
                   m.mnuTsSVL.SelectedIndex = m.SVL.Rows.Count - 2
                   Assert.Equal(m.SVL.Rows.Count - 2, m.SVL.SelectedRows(0).Index)
                   Assert.Equal(seite & "00000", m.PB1.Tag)
                   ' The new page is named Sp.Ln(15) & "0". It is built from the stem with its
                   ' trailing "S_" removed, which leaves the folder's file prefix.
                   m.mnuTsNeu.PerformClick()
                   Assert.Equal(2, m.SNL.Rows.Count)
                   Assert.True(IO.File.Exists(seite.Remove(seite.Length - 2) & Sp.Ln(15) & "0_.TXT"))
                   ' Choosing "S" in the page drop-down records it as the folder's chosen page and
                   ' shows slot 0 again.
                   m.mnuTsSNL.SelectedIndex = m.mnuTsSNL.Items.IndexOf("S")
                   Assert.Equal("S", m.SVL.SelectedRows(0).Cells("SVL_SNgewählt").Value)
                   Assert.Equal(seite & "00000", m.PB1.Tag)

                   ' The expanded view shows mnuTsEin and hides the folder drop-down.
                   m.mnuTsErw.PerformClick()
                   Assert.True(m.mnuTsEin.Available)
                   Assert.False(m.mnuTsSVL.Available)
                   ' No CAD chosen: OK ends at the CAD start's hint.
                   Dim box = Ui.Answer(MsgBoxResult.Ok)
                   m.mnuTsOK.PerformClick()
                   Assert.StartsWith(Sp.CAD(2), box.Text)
                   ' The info button shows the info panel and turns off the edit toggle, the edit
                   ' panel and the REG panel.
                   m.mnuTsInf.PerformClick()
                   Assert.True(m.InfoPanel.Visible)
                   Assert.False(m.mnuTsEin.Checked Or m.InfoEditPanel.Visible Or m.RegPanel.Visible)
                   ' Fixing the window removes its border.
                   m.mnuTsFix.PerformClick()
                   Assert.Equal(FormBorderStyle.None, m.FormBorderStyle)

                   ' Only the new folders exist; the two listed demo folders are dropped.
                   box = Ui.Answer(MsgBoxResult.Yes)
                   m.mnuTsBereinig.PerformClick()
                   Assert.Equal(2, m.SVL.Rows.Count)
               End Sub)
        ' After the restart, the expanded view, the info panel, the hidden edit panel and the
        ' borderless window are all restored.
        Ui.Restart()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Assert.True(m.mnuTsEin.Available)
                   Assert.True(m.InfoPanel.Visible)
                   Assert.False(m.InfoEditPanel.Visible)
                   Assert.Equal(FormBorderStyle.None, m.FormBorderStyle)
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsTakeEffectAtOnceAndAreKept()
        Ui.Start()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.mnuTsErw.PerformClick()
                   ' Each box acts at once: the path column, the extended page columns, TopMost
                   ' and hiding StartOnlineBibliothek.
                   m.LVN_PfadSpalteEin.Checked = True
                   m.LSN_ErweiterteSpaltenEin.Checked = True
                   m.PgFensterVordergrund.Checked = True
                   m.PgButtonSOBAnzeigen.Checked = False
                   m.DIA_BilderVerschieben.Checked = True
                   m.PgBeimStartPrüfen.Checked = False
                   m.UpdatePrüfen.Checked = False
                   Assert.True(m.SVL.Columns(1).Visible)
                   Assert.True(m.SNL.Columns("SNL_SP2").Visible)
                   Assert.True(m.TopMost)
                   Assert.False(m.StartOnlineBibliothek.Visible)
               End Sub)
        ' After the restart, the visible effects return. SNL_SP9 is checked as another of the
        ' extended columns. The three options with no visible effect keep their checked state.
        Ui.Restart()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Assert.True(m.SVL.Columns(1).Visible)
                   Assert.True(m.SNL.Columns("SNL_SP9").Visible)
                   Assert.True(m.TopMost)
                   Assert.False(m.StartOnlineBibliothek.Visible)
                   Assert.True(m.DIA_BilderVerschieben.Checked)
                   Assert.False(m.PgBeimStartPrüfen.Checked)
                   Assert.False(m.UpdatePrüfen.Checked)
               End Sub)
    End Sub
End Class
