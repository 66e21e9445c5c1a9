''' <summary>The screen saver (DRSS.exe /s): MainFrm and the car, dust and light forms it starts.</summary>
<TestFixture> Public Class ScreenSaverTests
    ''' <summary>
    ''' Each test stores its saver here so that CloseSaver can shut it down even after a failed
    ''' assertion.
    ''' </summary>
    Private saver As MainFrm

    ''' <summary>
    ''' Owned car, dust and light forms are closed before their owner. The pump then lets the close
    ''' messages run before the next test.
    ''' </summary>
    <TearDown> Public Sub CloseSaver()
        If saver Is Nothing Then Return
        For Each owned As Form In saver.OwnedForms
            owned.Close()
        Next
        saver.Close()
        saver.Dispose()
        saver = Nothing
        Pump(100)
    End Sub

    Private Function Forms(Of T As Form)() As List(Of T)
        ' Only visible forms owned by this test's saver count, so hidden forms or forms left over
        ' from another test are ignored.
        Return Application.OpenForms.OfType(Of T)().Where(Function(f) f.Visible And f.Owner Is saver).ToList()
    End Function

    ''' <summary>Whether the form shows on top at its place: somewhere in its bounds that the other
    ''' form of its kind (the other car or light) does not overlap, a screenshot shows the colour at
    ''' the centre of its own picture, mixed by its Opacity with MainFrm's picture beneath.</summary>
    Private Function ShowsOnTop(ByVal owned As Form, ByVal own As PictureBox) As Boolean
        Dim picture As Bitmap = CType(saver.PictureBox1.Image, Bitmap)
        For i As Integer = 1 To 100
            ' A car that respawns takes another model, so its colour is read anew each time.
            Dim mine As Color = CType(own.Image, Bitmap).GetPixel(own.Image.Width \ 2, own.Image.Height \ 2)
            ' Opacity is capped at 1 before blending.
            Dim alpha As Double = Math.Min(1, owned.Opacity)
            ' Pixels inside the other form of the same kind are skipped, since that form could be
            ' the one on top there.
            Dim others As Rectangle() = saver.OwnedForms.Where(Function(f) f IsNot owned And f.GetType() Is owned.GetType()).Select(Function(f) f.Bounds).ToArray()
            ' Clipping to the area keeps GetPixel inside both the screenshot and MainFrm's
            ' picture.
            Dim place As Rectangle = Rectangle.Intersect(owned.Bounds, New Rectangle(0, 0, Parameter.area_width, Parameter.area_height))
            Using shot As Bitmap = ScreenShot()
                For x As Integer = place.Left To place.Right - 1 Step 2
                    For y As Integer = place.Top To place.Bottom - 1 Step 2
                        Dim seen As Color = shot.GetPixel(x, y), under As Color = picture.GetPixel(x, y), spot As New Point(x, y)
                        If Mixes(seen, mine, under, alpha) And Not others.Any(Function(r) r.Contains(spot)) Then Return True
                    Next
                Next
            End Using
            ' The forms move, so up to 100 screenshots are taken 50 ms apart before giving up.
            Pump(50)
        Next
        Return False
    End Function

    Private Shared Function Mixes(ByVal seen As Color, ByVal form As Color, ByVal under As Color, ByVal alpha As Double) As Boolean
        ' Each channel must be within 2 of alpha·form + (1 − alpha)·under. For example, alpha 0.5,
        ' form 200 and under 100 accept 148 to 152.
        Dim near As Func(Of Integer, Integer, Integer, Boolean) = Function(s, f, u) Math.Abs(s - alpha * f - (1 - alpha) * u) < 3
        Return near(seen.R, form.R, under.R) And near(seen.G, form.G, under.G) And near(seen.B, form.B, under.B)
    End Function

    <Test> Public Sub OneCarDrivesWithItsDust()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=1" & vbLf)
        Pump(300)
        ' The centre is read at 300 ms and again 500 ms later, and it must have moved.
        Dim x As Integer = Parameter.Sharing_Center(0, Parameter._X), y As Integer = Parameter.Sharing_Center(0, Parameter._Y)
        Pump(500)
        Assert.AreNotEqual(New Point(x, y), New Point(Parameter.Sharing_Center(0, Parameter._X), Parameter.Sharing_Center(0, Parameter._Y)))
        Dim cars As List(Of Frm_Car) = Forms(Of Frm_Car)()
        Assert.AreEqual(1, cars.Count)
        Assert.AreEqual(1, Forms(Of Frm_Dust)().Count)
        Assert.IsTrue(ShowsOnTop(cars(0), cars(0).Car), "the car hides under MainFrm")
        ' CarImageSet disposes the picture it replaces.
        Assert.IsTrue(FreesTheFormerPicture(cars(0), cars(0).Car, "CarImageSet"))
        ' Dust turned one way is drawn anew each tick; with no turn it shows no rotated frame.
        Dim dust As Frm_Dust = Forms(Of Frm_Dust)()(0)
        ' With a turn set, every DustMove draws a new rotated frame and disposes the one before.
        Parameter.Sharing_Turn(0) = 1
        Assert.IsTrue(FreesTheFormerPicture(dust, dust.Dust, "DustMove"))
        Dim turned As Image = dust.Dust.Image
        Parameter.Sharing_Turn(0) = 0
        CallPrivate(dust, "DustMove")
        ' Once the turn is cleared, the last rotated frame is disposed and not shown again.
        Assert.IsTrue(Freed(turned))
    End Sub

    <Test> Public Sub TwoCarsDriveAndEachRespawnsAsAnotherModelThanItsPartner()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=2" & vbLf)
        Pump(300)
        Dim cars As List(Of Frm_Car) = Forms(Of Frm_Car)()
        Assert.AreEqual(2, cars.Count)
        Assert.IsTrue(cars.All(Function(car) ShowsOnTop(car, car.Car)), "a car hides under MainFrm")
        ' Ten rounds respawn each car in turn. After every respawn the two cars' models must
        ' differ.
        For i As Integer = 1 To 10
            For Each car As Frm_Car In cars
                CallPrivate(car, "CarReSet")
                Assert.AreNotEqual(Parameter.Sharing_No(0), Parameter.Sharing_No(1))
                Pump(30)
            Next
        Next
    End Sub

    <Test> Public Sub TireMarksStayWhereTheWheelsPassed()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=1" & vbLf & "TIYE=1" & vbLf)
        Dim passed As New List(Of Point)
        ' The rear-left wheel is sampled every 50 ms for about three seconds.
        For i As Integer = 1 To 60
            Pump(50)
            passed.Add(New Point(Parameter.Sharing_Rear_Left(0, Parameter._X), Parameter.Sharing_Rear_Left(0, Parameter._Y)))
        Next
        Dim centre As New Point(Parameter.Sharing_Center(0, Parameter._X), Parameter.Sharing_Center(0, Parameter._Y))
        ' Only points inside the margins and more than 200 (in |dx| + |dy|) from the car's current
        ' centre are kept, so the car itself does not cover them.
        Dim behind As List(Of Point) = passed.Where(Function(p) p.X > 5 And p.X < 1000 And p.Y > 5 And p.Y < 740 And
            Math.Abs(p.X - centre.X) + Math.Abs(p.Y - centre.Y) > 200).ToList()
        ' If the car crossed nowhere usable, the test is inconclusive rather than failed.
        Assume.That(behind.Count, Iz.GreaterThan(0), "the car did not cross the screen")
        Using shot As Bitmap = ScreenShot()
            Dim marked As Integer = behind.Where(Function(p) shot.GetPixel(p.X, p.Y).GetBrightness() < 0.1).Count()
            ' More than half of the kept points must be near black (brightness below 0.1).
            Assert.That(marked, Iz.GreaterThan(behind.Count \ 2))
        End Using
    End Sub

    <Test> Public Sub NightDarkensThePictureAndLightsTheCarsWithoutDust()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=2" & vbLf & "NIGHT=1" & vbLf)
        Pump(300)
        Dim lights As List(Of Frm_Light) = Forms(Of Frm_Light)()
        Assert.AreEqual(2, lights.Count)
        Assert.IsTrue(lights.All(Function(light) ShowsOnTop(light, light.Light)), "a light hides under MainFrm")
        Assert.IsTrue(FreesTheFormerPicture(lights(0), lights(0).Light, "LightImageSet"))
        ' Night mode starts lights in place of dust, and the background pixel at (10, 10) must be
        ' darkened below brightness 0.2.
        Assert.AreEqual(0, Forms(Of Frm_Dust)().Count)
        Assert.That(CType(saver.PictureBox1.Image, Bitmap).GetPixel(10, 10).GetBrightness(), Iz.LessThan(0.2))
    End Sub

    <TestCase("SNOW", "White")>
    <TestCase("SAKURA", "Pink")>
    <TestCase("KOUYOU", "DarkOrange,Chocolate,Crimson")>
    Public Sub EachSeasonDrawsItsColour(ByVal mode As String, ByVal colours As String)
        saver = StartSaver("[OPTION]" & vbLf & mode & "=1" & vbLf)
        Pump(1500)
        Dim wanted As Integer() = colours.Split(","c).Select(Function(c) Color.FromName(c).ToArgb()).ToArray()
        ' After 1.5 s, more than 20 sampled pixels (every second pixel each way) must exactly
        ' match one of the season's named colours.
        Assert.That(CountOnScreen(Function(c) wanted.Contains(c.ToArgb())), Iz.GreaterThan(20))
    End Sub
End Class
