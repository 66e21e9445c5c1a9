''' <summary>The rules the screen saver rests on: a car's speed, respawn and turns, the night and
''' snow tones, and the rotation of a picture.</summary>
<TestFixture> Public Class CarRulesTests
    ''' <summary>
    ''' Notches 0, 9, 18 and 27 put all 9 on one axis: left, up, right and down. Between them the
    ''' speed is split, e.g. notch 4 gives (-5, -4) and notch 31 gives (-4, 5).
    ''' </summary>
    <Test> Public Sub CarDirectSplitsTheSpeedByTravelNotch()
        Using car As New Frm_Car()
            SetField(car, "speed", 9)
            For Each notch As Integer() In {({0, -9, 0}), ({4, -5, -4}), ({9, 0, -9}), ({13, 4, -5}), ({18, 9, 0}), ({27, 0, 9}), ({31, -4, 5})}
                SetField(car, "car_dir", notch(0))
                CallPrivate(car, "CarDirect")
                Assert.AreEqual(New Point(notch(1), notch(2)), New Point(Field(car, "car_speedX"), Field(car, "car_speedY")), "notch " & notch(0))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Each notch matches a start just outside the opposite edge. Notch 27 (down) starts at Top =
    ''' -height, and notch 0 (left) starts at Left = area_width + width. The picture angle is the
    ''' notch times 10 degrees.
    ''' </summary>
    <Test> Public Sub CarReSetRespawnsBeyondAnEdgeHeadingIn()
        UseIni("")
        Parameter.Sharing_Sub_No(0) = -1
        Dim edges As New HashSet(Of Integer)
        Using car As New Frm_Car()
            For i As Integer = 1 To 40
                CallPrivate(car, "CarReSet")
                Dim width As Integer = Field(car, "car_width"), height As Integer = Field(car, "car_height")
                Dim notch As Integer = Field(car, "car_dir")
                Select Case notch
                    Case 27 : Assert.AreEqual(-height, car.Top)
                    Case 0 : Assert.AreEqual(Parameter.area_width + width, car.Left)
                    Case 9 : Assert.AreEqual(Parameter.area_height + height, car.Top)
                    Case 18 : Assert.AreEqual(-width, car.Left)
                    Case Else : Assert.Fail("notch " & notch)
                End Select
                Assert.AreEqual(notch * 10, Field(car, "car_img_dir"))
                edges.Add(notch)
                Threading.Thread.Sleep(20)
            Next
        End Using
        ' Forty respawns must reach all four edges.
        Assert.AreEqual(4, edges.Count)
    End Sub

    ''' <summary>
    ''' Love of 110 on every car makes a drift likely enough to show within 15 tries in the middle.
    ''' </summary>
    <Test> Public Sub DriftsStartOnlyInTheMiddleOfTheArea()
        UseIni("")
        Parameter.Sharing_Sub_No(0) = -1
        For i As Integer = 0 To Parameter.car_select_count - 1
            Parameter.car_love(i) = 110
        Next
        Using car As New Frm_Car()
            CallPrivate(car, "CarReSet")
            For Each place As Double() In {({0.05, 0.5}), ({0.85, 0.5}), ({0.5, 0.05}), ({0.5, 0.5})}
                Dim turned As Boolean = False
                For i As Integer = 1 To 15
                    ' car_turn is cleared before each try, so only this CarTurn call can set it.
                    SetField(car, "car_turn", 0)
                    SetField(car, "car_X", CInt(Parameter.area_width * place(0)))
                    SetField(car, "car_Y", CInt(Parameter.area_height * place(1)))
                    CallPrivate(car, "CarTurn")
                    turned = turned Or Field(car, "car_turn") <> 0
                    Threading.Thread.Sleep(16)
                Next
                ' A drift must start at the centre and never near the left, right or top edge.
                Assert.AreEqual(place(0) = 0.5 And place(1) = 0.5, turned, "at " & place(0) & "," & place(1))
            Next
        End Using
    End Sub

    <Test> Public Sub MonotoneDarkensForNightAndLightensForSnow()
        Using saver As New MainFrm(), grey As New Bitmap(2, 2), light As New Bitmap(2, 2)
            grey.SetPixel(0, 0, Color.FromArgb(100, 100, 100))
            light.SetPixel(0, 0, Color.FromArgb(200, 200, 200))
            ' Night (mode 1) takes grey 100 to 33. Snow (mode 2) takes 100 to 133, and 200 to 255,
            ' the top of the byte range.
            Assert.AreEqual(33, CType(CallPrivate(saver, "Monotone", grey, 1), Bitmap).GetPixel(0, 0).R)
            Assert.AreEqual(133, CType(CallPrivate(saver, "Monotone", grey, 2), Bitmap).GetPixel(0, 0).R)
            Assert.AreEqual(255, CType(CallPrivate(saver, "Monotone", light, 2), Bitmap).GetPixel(0, 0).R)
        End Using
    End Sub

    ''' <summary>
    ''' The size is the rotated rectangle's bounding box. At 30°: 64·cos30 + 32·sin30 ≈ 71.4 → 71
    ''' wide, and 64·sin30 + 32·cos30 ≈ 59.7 → 60 high. An angle of -330 is the same turn. At 200°,
    ''' |cos| and |sin| give 71 × 52.
    ''' </summary>
    <Test> Public Sub RotateGivesTheTurnedPicturesBoundingBox()
        Using car As New Bitmap(64, 32)
            Assert.AreEqual(New Size(64, 32), Grp.Rotate(car, 0, Color.Black).Size)
            Assert.AreEqual(New Size(32, 64), Grp.Rotate(car, 90, Color.Black).Size)
            Assert.AreEqual(New Size(71, 60), Grp.Rotate(car, 30, Color.Black).Size)
            Assert.AreEqual(New Size(71, 60), Grp.Rotate(car, -330, Color.Black).Size)
            Assert.AreEqual(New Size(71, 52), Grp.Rotate(car, 200, Color.Black).Size)
        End Using
    End Sub
End Class
