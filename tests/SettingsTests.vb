''' <summary>
''' Checks that settings and registration data survive a close and restart, and that wrong licence
''' codes keep the expired demo state. Each test first calls Ui.Start, which clears the program's
''' registry keys, and changes controls inside Ui.Run on the UI thread. Ui.Restart then closes the
''' main window the way a user does and reopens it through the start form without clearing anything,
''' so the second Run sees only what was stored.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub ChangedSettingsAreKeptAndDefaultsApplyOnlyWhereNothingIsStored()
        Ui.Start()
        Ui.Run(Sub()
                   ' On a cleared registry InfoEin already reads true, so a default is written
                   ' where nothing was stored.
                   Assert.True(CBool(Reg.Lesen("Einstellungen", "InfoEin")))
                   Ui.Main.DIA_InfoEinAus.Checked = False
                   Ui.Main.Width = 900
               End Sub)
        Ui.Restart()
        Ui.Run(Sub()
                   Assert.False(Ui.Main.DIA_InfoEinAus.Checked)
                   ' After the restart, reading false shows that the stored choice won over the
                   ' default.
                   Assert.False(CBool(Reg.Lesen("Einstellungen", "InfoEin")))
                   Assert.Equal(900, Ui.Main.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationDataIsStoredUnderTheSharedKeyAndShownAgain()
        Ui.Start()
        Ui.Run(Sub()
                   Ui.Main.regFirmaW.Text = "Muster GmbH"
                   Ui.Main.regOrtW.Text = "Ulm"
                   Ui.Main.regHaendlerW.Text = "BricSys"
                   ' The value is read back before any restart, so it is stored when the text
                   ' changes, not only when the window closes.
                   Assert.Equal("Muster GmbH", Reg.AskLesen("REG", "Firma"))
               End Sub)
        Ui.Restart()
        Ui.Run(Sub()
                   Assert.Equal("Muster GmbH", Ui.Main.regFirmaW.Text)
                   Assert.Equal("Ulm", Ui.Main.regOrtW.Text)
                   Assert.Equal("BricSys", Ui.Main.regHaendlerW.Text)
                   ' Compared with a fresh AnCodeErstellen result.
                   Assert.Equal(Sicherheit.AnCodeErstellen(), Ui.Main.regAnCodeW.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WrongCodesLeaveTheExpiredDemoWithItsCaps()
        Ui.Start()
        Dim ordner As String = Ui.NewFolder()
        Ui.Run(Sub()
                   Ui.Main.regRegCodeW.Text = "REBS16-FALSCH"
                   Ui.Main.regAkCodeW.Text = "AKBS16-FALSCH"
                   ' The wrong code is stored, yet VersionsNr stays -1 and the title keeps the
                   ' text for -1.
                   Assert.Equal("AKBS16-FALSCH", Reg.Lesen(BuS.Key, "AKCODE"))
                   Assert.Equal(-1S, VersionsNr)
                   Assert.Contains(Sicherheit.Versionstext(-1), Ui.Main.Text)
                   ' Two folders are listed: the demo refuses a third.
                   Dim box = Ui.Answer(MsgBoxResult.Ok)
                   Ui.Main.mnuSVLhinzu.PerformClick()
                   Assert.Equal(Sp.Lv(5), box.Text)
                   Assert.Equal(2, Ui.Main.SVL.Rows.Count)
               End Sub)
    End Sub
End Class
