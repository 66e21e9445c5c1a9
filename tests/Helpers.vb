Imports System.Reflection

''' <summary>Shared steps of the tests: a DRSS.INI of their own, the program's start and an event pump.</summary>
Module Helpers
    ''' <summary>Writes text to a new INI file, points DRSS at it and reads the settings as Class1.Main does.</summary>
    Function UseIni(ByVal text As String) As String
        Dim file As String = TempName() & ".ini"
        IO.File.WriteAllText(file, text)
        Parameter.drss_ini_file = file
        Parameter.Get_Area()
        Parameter.Get_Parameter()
        Return file
    End Function

    ''' <summary>A new path in the temporary folder, for a file or folder of a test's own.</summary>
    Function TempName() As String
        Return Path.Combine(Path.GetTempPath(), "drss-" & Guid.NewGuid().ToString("N"))
    End Function

    Sub Pump(ByVal milliseconds As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do While watch.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>Starts DRSS.exe as a user would and returns the process.</summary>
    Function StartDrss(ByVal arguments As String) As Process
        Dim exe As String = Path.Combine(TestContext.CurrentContext.TestDirectory, "DRSS.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & arguments)
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function

    ''' <summary>Starts the screen saver as Class1.Main does for /s, over the given DRSS.INI.</summary>
    Function StartSaver(ByVal ini As String) As MainFrm
        UseIni(ini)
        Dim saver As New MainFrm()
        saver.Location = New Point(Parameter.area_x, Parameter.area_y)
        saver.Size = New Size(Parameter.area_width, Parameter.area_height)
        ' Application.Run, in Class1.Main, shows and activates the form.
        saver.Show()
        saver.Activate()
        Return saver
    End Function

    Function ScreenShot() As Bitmap
        Dim shot As New Bitmap(Parameter.area_width, Parameter.area_height)
        Using g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(0, 0, 0, 0, shot.Size)
        End Using
        Return shot
    End Function

    ''' <summary>Counts the pixels on the screen that the test picks.</summary>
    Function CountOnScreen(ByVal pick As Func(Of Color, Boolean)) As Integer
        Dim count As Integer = 0
        Using shot As Bitmap = ScreenShot()
            For x As Integer = 0 To shot.Width - 1 Step 2
                For y As Integer = 0 To shot.Height - 1 Step 2
                    If pick(shot.GetPixel(x, y)) Then count += 1
                Next
            Next
        End Using
        Return count
    End Function

    ''' <summary>Calls a private or protected method, as an event or the form's own code does.</summary>
    Function CallPrivate(ByVal target As Object, ByVal method As String, ParamArray ByVal args() As Object) As Object
        Return target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Runs a form's drawing step twice and tells whether the second run frees the
    ''' picture that the first one drew and keeps its own.</summary>
    Function FreesTheFormerPicture(ByVal form As Object, ByVal box As PictureBox, ByVal method As String, ParamArray ByVal args() As Object) As Boolean
        CallPrivate(form, method, args)
        Dim former As Image = box.Image
        CallPrivate(form, method, args)
        Return former IsNot box.Image And Freed(former) And Not Freed(box.Image)
    End Function

    ''' <summary>Whether the picture was disposed: GDI+ then refuses to read its size.</summary>
    Function Freed(ByVal picture As Image) As Boolean
        Try
            Return picture.Width < 0
        Catch ex As ArgumentException
            Return True
        End Try
    End Function

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub
End Module
