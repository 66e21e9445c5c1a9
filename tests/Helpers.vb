Imports System.Reflection

''' <summary>Shared steps of the tests: a DRSS.INI of their own, the program's start and an event pump.</summary>
Module Helpers
    ''' <summary>Writes text to a new INI file, points DRSS at it and reads the settings as Class1.Main does.</summary>
    Function UseIni(ByVal text As String) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "drss-" & Guid.NewGuid().ToString("N") & ".ini")
        IO.File.WriteAllText(file, text)
        Parameter.drss_ini_file = file
        Parameter.Get_Area()
        Parameter.Get_Parameter()
        Return file
    End Function

    Sub Pump(ByVal milliseconds As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do While watch.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Raises a control's event the way a user's action does, through its protected On method.</summary>
    Sub Raise(ByVal control As Object, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>Starts DRSS.exe as a user would and returns the process.</summary>
    Function StartDrss(ByVal arguments As String) As Process
        Dim exe As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "DRSS.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & arguments)
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function
End Module
