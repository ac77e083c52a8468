''' <summary>
''' Runs the tests with xunit's console runner inside this process, so that the program under
''' test sees no command-line arguments of the runner (its licence check reads them).
''' </summary>
Module Program
    Function Main() As Integer
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim runner As Reflection.Assembly = Reflection.Assembly.LoadFrom(IO.Path.Combine(dir, "xunit.console.exe"))
        Dim args As String() = {GetType(Program).Assembly.Location, "-parallel", "none", "-appdomains", "denied", "-noshadow"}
        ' Filters such as "-class SettingsTests" come from TESTS_FILTER: arguments would reach the
        ' licence check of the program under test.
        args = args.Concat((If(Environment.GetEnvironmentVariable("TESTS_FILTER"), "")).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).ToArray()
        Dim result As Integer = CInt(runner.EntryPoint.Invoke(Nothing, New Object() {args}))
        ' Forms left to the finalizers would be disposed after the X connection is gone.
        Ui.Close()
        Ui.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                       f.Dispose()
                   Next
               End Sub)
        Ui.Quit()
        Return result
    End Function
End Module
