''' <summary>
''' The zoom, help, request mail, update and online library windows, driven as a user does. The
''' web server is the stand-in in stubs/web (or a folder of the test's own), served by python's
''' http.server on a free port that UrlDatenPfad1/2 point at.
''' </summary>
Public Class FormsTests

    ''' <summary>
    ''' This is short for the program's default form instances, used where a test reads a window the
    ''' program opened itself.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.My.MyProject.MyForms
        Get
            Return Global.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function StubsWeb() As String
        Dim d As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until IO.Directory.Exists(IO.Path.Combine(d.FullName, "stubs", "web"))
            d = d.Parent
        Loop
        Return IO.Path.Combine(d.FullName, "stubs", "web")
    End Function

    ''' <summary>Serves the folder on a free port and points the program's web paths at it.</summary>
    Private Shared Function Server(ByVal ordner As String) As Diagnostics.Process
        ' Port 0 lets the system pick a free port. The listener is stopped at once, so python can
        ' bind the port it reported.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        ' Output and errors are redirected, so the server's request log does not mix into the test
        ' output.
        Dim p As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("python3",
            "-m http.server --bind 127.0.0.1 " & port & " --directory """ & ordner & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' The loop polls up to 100 times, 100 ms apart (about 10 s), until a connection succeeds.
        ' If none does, the test goes on without an error from here.
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch
                Threading.Thread.Sleep(100)
            End Try
        Next
        Definitionen.UrlDatenPfad2 = "http://127.0.0.1:" & port & "/Download/"
        Definitionen.UrlDatenPfad1 = Definitionen.UrlDatenPfad2 & "BuS-Daten/"
        Return p
    End Function

    Private Shared Sub Halt(ByVal p As Diagnostics.Process)
        ' WaitForExit makes sure the port is closed before the next step expects no server.
        p.Kill()
        p.WaitForExit()
    End Sub

    ''' <summary>Runs öffnen, which shows a modal window T; once it is up, imFenster acts in it, then it closes.</summary>
    Private Shared Sub ImDialog(Of T As Form)(ByVal öffnen As Action, ByVal imFenster As Action(Of T))
        ' An exception thrown inside Tick would go to the message loop of the modal window. It is
        ' kept here and rethrown once öffnen has returned.
        Dim fehler As Exception = Nothing
        ' The timer ticks on the UI thread while öffnen is blocked in the modal window, so it can
        ' find the window and act in it.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   If f IsNot Nothing AndAlso f.Visible Then
                                       ' The timer is stopped before imFenster runs, so a slow
                                       ' action is not entered a second time by the next tick.
                                       timer.Stop()
                                       Try
                                           imFenster(f)
                                       Catch ex As Exception
                                           fehler = ex
                                       End Try
                                       ' Closing the window ends the modal call inside öffnen,
                                       ' whether imFenster passed or threw.
                                       f.Close()
                                   End If
                               End Sub
        timer.Start()
        öffnen()
        timer.Dispose()
        ' ExceptionDispatchInfo rethrows the kept exception with its original stack trace.
        If fehler IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fehler).Throw()
    End Sub

    <Fact>
    Public Sub ZoomShowsTheMarkedSlotEnlargedAndFollowsTheMarking()
        Ui.Start()
        Dim ordner As String = Ui.NewFolder()
        For Each f As String In IO.Directory.GetFiles(IO.Path.Combine(StubsWeb(), "Download", "BuS-Daten", "Online Muster"), "AskPbl_*")
            IO.File.Copy(f, ordner & IO.Path.GetFileName(f))
        Next
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.SeitenVerzeichnisHinzu(ordner.TrimEnd("\"c))
                   ' The folder added last is selected, so its page fills the slots, and PB1 is
                   ' marked first.
                   m.mnuTsSVL.SelectedIndex = m.SVL.Rows.Count - 1
                   Assert.Same(m.PB1, m.DiaSelectObj)
                   m.mnuDiaZoom.PerformClick()
                   Dim zoom As ZoomWmf = Forms.ZoomWmf
                   Assert.True(zoom.Visible)
                   ' Slot 0's preview is 200 × 100 and slot 1's is 100 × 200, so the size shows
                   ' which slot the zoom window follows.
                   Assert.Equal(New Size(200, 100), zoom.Bild.Image.Size)
                   Assert.Equal(Color.FromArgb(Reg.Lesen("Einstellungen", "HFB")), zoom.Bild.BackColor)
                   ' OnClick is protected, so it is invoked by reflection to mark PB2 as a user's
                   ' click would.
                   GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m.PB2, {EventArgs.Empty})
                   Assert.Same(m.PB2, m.DiaSelectObj)
                   Assert.Equal(New Size(100, 200), zoom.Bild.Image.Size)
                   zoom.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpFitsTheOpenPanelAndTakesTheChosenLanguage()
        Ui.Start()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Dim hilfePfad As String = Reg.Lesen("Pfad", "Hilfe")
                   For Each name As String In {"beschreibung.htm", "registrierung.htm", "sprache.html", "cad.html", "bild.html", "listen.html", "programm.html",
                                               "update.html", "infotext.html", "info.htm", "bildliste.html", "verzeichnissliste.html", "seitennamenliste.html", "attribute.html"}
                       Assert.True(IO.File.Exists(hilfePfad & "D\" & name), name)
                   Next
                   Assert.True(IO.File.Exists(hilfePfad & "Info\produktinfos.html"))

                   m.mnuTsErw.PerformClick()
                   m.mnuTsEin.PerformClick()
                   ' Index 5 of the settings tabs is the panel shown with Sprache_E checked. The
                   ' help takes the English title and tooltips from that choice.
                   CType(m.Controls.Find("Einstellung", True)(0), TabControl).SelectedIndex = 5
                   m.Sprache_E.Checked = True
                   m.mnuTsHilf.PerformClick()
                   ' Mono's WebBrowser has no engine: the page never loads, so the window stays hidden.
                   Dim h As Hilfe = Forms.Hilfe
                   ' Tag and scroll bars tell help pages from the advert: help gets HILFE with
                   ' scroll bars, and the advert gets INFO without them.
                   Assert.Equal("HILFE", h.Tag)
                   Assert.True(h.WebBrowser.ScrollBarsEnabled)
                   Assert.Equal("B&S Manager 16 - Help", h.Text)
                   Assert.Equal("Back", h.mnuTsZurück.ToolTipText)
               End Sub)
    End Sub

    <Fact>
    Public Sub RegistrationButtonsShowTheRequestMailsWithTheCustomerData()
        Ui.Start()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.mnuTsDemo.PerformClick()
                   m.regFirmaW.Text = "Muster GmbH"
                   m.regNamenW.Text = "Meier"
                   ' Each button has its expected subject. Code says whether the mail must carry
                   ' the Sp.Regist(11) line with the code from Sicherheit.AnCodeErstellen.
                   For Each k In {New With {.Knopf = m.regAngB, .Betreff = Sp.Regist(24), .Code = False},
                                  New With {.Knopf = m.regRegB, .Betreff = Sp.Regist(25), .Code = True},
                                  New With {.Knopf = m.regAkaB, .Betreff = Sp.Regist(26), .Code = True}}
                       ImDialog(Of eMailAnzeige)(AddressOf k.Knopf.PerformClick,
                           Sub(f)
                               Assert.Equal(k.Betreff, f.Text)
                               Assert.Contains(Sp.Regist(0) & vbTab & "Muster GmbH", f.Mail.Text)
                               Assert.Contains(Sp.Regist(3) & vbTab & "Meier", f.Mail.Text)
                               Assert.Equal(k.Code, f.Mail.Text.Contains(Sp.Regist(11) & vbTab & Sicherheit.AnCodeErstellen()))
                           End Sub)
                   Next
                   ' No mail program and no printer here: send and print say so.
                   ImDialog(Of eMailAnzeige)(AddressOf m.regRegB.PerformClick,
                       Sub(f)
                           ' The answer is set up inside the window, before each button, so each
                           ' message is captured separately.
                           Dim box = Ui.Answer(MsgBoxResult.Ok)
                           f.mnuTsSenden.PerformClick()
                           Assert.StartsWith(Sp.Regist(27), box.Text)
                           box = Ui.Answer(MsgBoxResult.Ok)
                           f.mnuTsDrucken.PerformClick()
                           Assert.Equal(Sp.Regist(28), box.Text)
                       End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckNowReportsNewerUpToDateAndNoConnectionAndStoresTheDate()
        Ui.Start()
        Dim eigen As String = Ui.NewFolder()
        IO.Directory.CreateDirectory(eigen & "Download")
        ' This folder's BuS.Info holds the program's own version, so a server on it reports the
        ' program as up to date.
        IO.File.WriteAllText(eigen & "Download\BuS.Info", Global.My.MyProject.Application.Info.Version.ToString & vbCrLf & "<p>-</p>")
        Dim web As Diagnostics.Process = Server(StubsWeb())
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   m.mnuTsErw.PerformClick()
                   m.mnuTsEin.PerformClick()
                   CType(m.Controls.Find("Einstellung", True)(0), TabControl).SelectedIndex = 5
                   ' With "nie" stored, a successful check must replace it with a date that starts
                   ' with today.
                   Reg.Schreiben("Update", "Datum", "nie")
                   Dim box = Ui.Answer(MsgBoxResult.Ok)
                   m.UpdateDatenEinmalPrüfen.PerformClick()
                   Dim datum As String = Reg.Lesen("Update", "Datum")
                   Assert.StartsWith(Date.Now.ToShortDateString, datum)
                   Assert.Equal(Sp.BuS(22) & " 16.1.0.0" & vbNewLine & Sp.BuS(14) & " " & datum, box.Text)
               End Sub)
        Halt(web)
        Ui.Run(Sub()
                   Reg.Schreiben("Update", "Datum", "gestern")
                   Dim box = Ui.Answer(MsgBoxResult.Ok)
                   Ui.Main.UpdateDatenEinmalPrüfen.PerformClick()
                   ' Without a server, the message is Sp.BuS(24) and the stored date stays
                   ' "gestern".
                   Assert.Equal(Sp.BuS(24) & vbNewLine & Sp.BuS(14) & " gestern", box.Text)
               End Sub)
        web = Server(eigen.TrimEnd("\"c))
        Ui.Run(Sub()
                   Dim box = Ui.Answer(MsgBoxResult.Ok)
                   Ui.Main.UpdateDatenEinmalPrüfen.PerformClick()
                   ' With the test's own folder served, the same version is found and the message
                   ' starts with Sp.BuS(23).
                   Assert.StartsWith(Sp.BuS(23), box.Text)
               End Sub)
        Halt(web)
    End Sub

    <Fact>
    Public Sub OnlineLibraryLoadsAFolderIntoTheBlockFolderAndShowsIt()
        Ui.Start()
        Dim ziel As String = Reg.Lesen("Pfad", "Block") & "Online Muster\"
        ' Deleting the target first makes the file count below come from this download only.
        If IO.Directory.Exists(ziel) Then IO.Directory.Delete(ziel, True)
        Dim web As Diagnostics.Process = Server(StubsWeb())
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   ' The demo keeps at most two folders: one goes first.
                   Ui.Answer(MsgBoxResult.Yes)
                   m.mnuSVLlöschen.PerformClick()
                   ' Each opening reads the list afresh: once with the server, once without it.
                   ImDialog(Of OnlineBibliothek)(AddressOf m.mnuTsOnlineBil.PerformClick, Sub(f) Assert.True(f.mnuTsLaden.Enabled))
                   Halt(web)
                   ImDialog(Of OnlineBibliothek)(AddressOf m.mnuTsOnlineBil.PerformClick, Sub(f) Assert.False(f.mnuTsLaden.Enabled))
                   web = Server(StubsWeb())
                   ImDialog(Of OnlineBibliothek)(AddressOf m.mnuTsOnlineBil.PerformClick,
                       Sub(f)
                           Assert.Equal({"Online Muster"}, f.Liste.Items.Cast(Of String)().ToArray())
                           Assert.True(f.mnuTsLaden.Enabled)
                           f.Liste.SelectedIndex = 0
                           f.mnuTsLaden.PerformClick()
                       End Sub)
                   Assert.Equal(5, IO.Directory.GetFiles(ziel).Length)
                   ' After loading, the new folder is selected, its page shows as Muster, and slot
                   ' 1 shows the downloaded image.
                   Assert.Equal(ziel, m.SVL.SelectedRows(0).Cells("SVL_Pfad").Value)
                   Assert.Equal("Muster", m.SNL.Rows(0).Cells("SNL_SP1").Value)
                   Assert.Equal(ziel & "AskPbl_Muster_00001", m.PB2.Tag)
                   Assert.NotNull(m.PB2.Image)
               End Sub)
        Halt(web)
    End Sub

    <Fact>
    Public Sub DemoAdvertOpensTheInfoPageEverLessOften()
        Ui.Start()
        Ui.Run(Sub()
                   Dim m As BuS = Ui.Main
                   Assert.True(m.TimerWerbung.Enabled)
                   ' Each tick opens the info page and sets the next interval: 1 200 000 ms (20
                   ' minutes) after the first tick, then 600 000 ms (10 minutes) after each later
                   ' one.
                   For Each danach As Integer In {1200000, 600000, 600000}
                       m.TimerWerbung_Tick(m.TimerWerbung, EventArgs.Empty)
                       Assert.Equal(danach, m.TimerWerbung.Interval)
                       Assert.Equal("INFO", Forms.Hilfe.Tag)
                       Assert.False(Forms.Hilfe.WebBrowser.ScrollBarsEnabled)
                   Next
               End Sub)
    End Sub

End Class
