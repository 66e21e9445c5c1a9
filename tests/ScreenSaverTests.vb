''' <summary>The screen saver (DRSS.exe /s): MainFrm and the car, dust and light forms it starts.</summary>
<TestFixture> Public Class ScreenSaverTests
    Private saver As MainFrm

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
        Return Application.OpenForms.OfType(Of T)().Where(Function(f) f.Visible And f.Owner Is saver).ToList()
    End Function

    <Test> Public Sub OneCarDrivesWithItsDust()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=1" & vbLf)
        Pump(300)
        Dim x As Integer = Parameter.Sharing_Center(0, 0), y As Integer = Parameter.Sharing_Center(0, 1)
        Pump(500)
        Assert.AreNotEqual(New Point(x, y), New Point(Parameter.Sharing_Center(0, 0), Parameter.Sharing_Center(0, 1)))
        Assert.AreEqual(1, Forms(Of Frm_Car)().Count)
        Assert.AreEqual(1, Forms(Of Frm_Dust)().Count)
    End Sub

    <Test> Public Sub TwoCarsDriveAndEachRespawnsAsAnotherModelThanItsPartner()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=2" & vbLf)
        Pump(300)
        Dim cars As List(Of Frm_Car) = Forms(Of Frm_Car)()
        Assert.AreEqual(2, cars.Count)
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
        For i As Integer = 1 To 60
            Pump(50)
            passed.Add(New Point(Parameter.Sharing_Rear_Left(0, 0), Parameter.Sharing_Rear_Left(0, 1)))
        Next
        Dim centre As New Point(Parameter.Sharing_Center(0, 0), Parameter.Sharing_Center(0, 1))
        Dim behind As List(Of Point) = passed.Where(Function(p) p.X > 5 And p.X < 1000 And p.Y > 5 And p.Y < 740 And
            Math.Abs(p.X - centre.X) + Math.Abs(p.Y - centre.Y) > 200).ToList()
        Assume.That(behind.Count, Iz.GreaterThan(0), "the car did not cross the screen")
        Using shot As Bitmap = ScreenShot()
            Dim marked As Integer = behind.Where(Function(p) shot.GetPixel(p.X, p.Y).GetBrightness() < 0.1).Count()
            Assert.That(marked, Iz.GreaterThan(behind.Count \ 2))
        End Using
    End Sub

    <Test> Public Sub NightDarkensThePictureAndLightsTheCarsWithoutDust()
        saver = StartSaver("[OPTION]" & vbLf & "RUN=2" & vbLf & "NIGHT=1" & vbLf)
        Pump(300)
        Assert.AreEqual(2, Forms(Of Frm_Light)().Count)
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
        Assert.That(CountOnScreen(Function(c) wanted.Contains(c.ToArgb())), Iz.GreaterThan(20))
    End Sub
End Class
