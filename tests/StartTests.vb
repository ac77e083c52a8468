''' <summary>
''' Checks what the main window shows at a first start, and that a stored folder list replaces the
''' standard folders at the next start.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstStartShowsTheStandardFoldersAndTheLicenceStateInTheTitle()
        Ui.Start()
        Ui.Run(Sub()
                   Assert.True(Ui.Main.Visible)
                   Assert.Equal(-1S, VersionsNr)
                   Assert.Contains(Sicherheit.Versionstext(VersionsNr), Ui.Main.Text)
                   Dim namen = Ui.Main.SVL.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("SVL_Bezeichnung").Value))
                   ' A cleared registry gives exactly these two rows, in this order.
                   Assert.Equal({"- DEMO", "- Registriert"}, namen.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub StoredFolderListIsShownAtTheNextStart()
        Ui.Start()
        ' Closing before the write lets the save on close happen first.
        Ui.Close()
        Dim ordner As String = Ui.NewFolder()
        ' One name|path| pair gives exactly one row.
        Ui.Run(Sub() Reg.Schreiben(BuS.Key, "VerzeichnisListe", "Eigene|" & ordner & "|"))
        ' clean:=False keeps the value just written.
        Ui.Start(clean:=False)
        Ui.Run(Sub()
                   Assert.Equal(1, Ui.Main.SVL.Rows.Count)
                   Assert.Equal(ordner, Ui.Main.SVL.Rows(0).Cells("SVL_Pfad").Value)
               End Sub)
    End Sub
End Class
