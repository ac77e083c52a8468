''' <summary>
''' Test helpers. The program's default forms live per thread, so every test body runs on one
''' STA thread; Start opens the program through its own start code; Answer closes the next
''' message box the way a user would.
''' </summary>
Friend Module Ui
    Private ReadOnly Jobs As New Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Threading.Thread

    Public Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            UiThread = New Threading.Thread(Sub()
                                                For Each job As Action In Jobs.GetConsumingEnumerable()
                                                    job()
                                                Next
                                            End Sub)
            UiThread.SetApartmentState(Threading.ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
        End If
        If Threading.Thread.CurrentThread Is UiThread Then
            body()
            Return
        End If
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEvent(False)
        Jobs.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread hangs (an unanswered message box?)")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public Function Run(Of T)(ByVal body As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = body())
        Return result
    End Function

    Public Sub Quit()
        Jobs.CompleteAdding()
    End Sub

    ''' <summary>The running main window (the program's default instance of BuS).</summary>
    Public ReadOnly Property Main As BuS
        Get
            Return Global.My.MyProject.Forms.BuS
        End Get
    End Property

    ''' <summary>Closes a running program (as the user does), then starts it through _start.</summary>
    Public Sub Start(Optional ByVal clean As Boolean = True)
        Run(Sub()
                Ui.Close()
                If clean Then
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\ASK_BuS-Manager", False)
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ASK_ELDABEX", False)
                End If
                Global.My.MyProject.Forms._start.Show()
                Pump(0.3)
            End Sub)
    End Sub

    Public Sub Restart()
        Start(clean:=False)
    End Sub

    ''' <summary>Closes the running program as the user does (it saves its settings).</summary>
    Public Sub Close()
        Run(Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If TypeOf f Is BuS Then f.Close()
                Next
                Pump(0.1)
            End Sub)
    End Sub

    Public Sub Pump(ByVal seconds As Double)
        Run(Sub()
                Dim ende As Date = Date.Now.AddSeconds(seconds)
                Do
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop While Date.Now < ende
            End Sub)
    End Sub

    Public Class ShownBox
        Public Text As String
        Public Caption As String
        Public Count As Integer
    End Class

    ''' <summary>
    ''' Answers the next message box shown on the UI thread with the given button; with seconds
    ''' given, every box shown in that time (Count tells how many).
    ''' </summary>
    Public Function Answer(ByVal result As MsgBoxResult, Optional ByVal seconds As Double = 0) As ShownBox
        Dim box As New ShownBox
        Dim ende As Date = Date.Now.AddSeconds(seconds)
        Run(Sub()
                Dim timer As New Timer With {.Interval = 50}
                AddHandler timer.Tick, Sub()
                                           If seconds > 0 And Date.Now > ende Then timer.Stop()
                                           For Each f As Form In Application.OpenForms
                                               If f.GetType().Name = "MessageBoxForm" Then
                                                   If seconds = 0 Then timer.Stop()
                                                   box.Count += 1
                                                   box.Caption = f.Text
                                                   box.Text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                                   f.DialogResult = CType(result, DialogResult)
                                                   Exit For
                                               End If
                                           Next
                                       End Sub
                timer.Start()
            End Sub)
        Return box
    End Function

    ''' <summary>A fresh empty folder under the temp folder; the path ends with "\".</summary>
    Public Function NewFolder() As String
        Dim pfad As String = IO.Path.Combine(IO.Path.GetTempPath(), "bus-test-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(pfad)
        Return pfad & "\"
    End Function
End Module
