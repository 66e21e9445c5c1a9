''' <summary>
''' Shows one animated car crossing the shared area. Load picks a car and an entry edge. Each timer
''' tick, CarMove shifts the form by its per-tick velocity and CarTurn may start or advance a turn.
''' The picture angle (car_img_dir) leads a turn, and the movement notch (car_dir), which CarDirect
''' turns into X/Y pixel steps, follows behind. CarSet writes the car's rotated center, light and
''' corner points into the shared Sharing_ arrays at slot obj_no, and CarOldSet keeps the previous
''' tick's points beside them. A car that drifts two car sizes beyond the area is respawned at a new
''' edge.
''' </summary>
Public Class Frm_Car

    Dim image_width As Integer   '画像の幅
    Dim image_height As Integer  '画像の高さ

    ''' <summary>
    ''' Index into the per-car tables (car_speed, car_love, Palette and the offset tables), drawn
    ''' afresh by CarReSet on each spawn.
    ''' </summary>
    Dim car_no As Integer
    ''' <summary>
    ''' Slot in the shared Sharing_ arrays. It stays 0 until Object_No sets it, so Object_No has to
    ''' run before the form loads.
    ''' </summary>
    Dim obj_no As Integer
    Dim car_X As Integer
    Dim car_Y As Integer
    ''' <summary>
    ''' Angle in degrees at which the car picture is drawn, moved 5 at a time and kept within 0 to
    ''' 355.
    ''' </summary>
    Dim car_img_dir As Integer = 0
    ''' <summary>
    ''' Movement notch from 0 to 35 in tens of degrees. A turn ends once car_dir * 10 equals
    ''' car_img_dir.
    ''' </summary>
    Dim car_dir As Integer = 0
    ''' <summary>
    ''' Holds -1, 0 or 1: turning toward smaller angles, going straight, or turning toward larger
    ''' angles.
    ''' </summary>
    Dim car_turn As Integer = 0
    ''' <summary>
    ''' Picture angle a turn aims for, a multiple of 10 between 0 and 340.
    ''' </summary>
    Dim car_turn_dir As Integer
    ''' <summary>
    ''' Tick counter that paces how often car_dir advances during a turn.
    ''' </summary>
    Dim car_turnrag As Integer = 0

    Dim speed As Integer
    Dim car_speedX As Integer
    Dim car_speedY As Integer
    Dim car_width As Integer
    Dim car_height As Integer

    ''' <summary>
    ''' Order matters here. CarReSet picks the car and places the form, and CarSet needs that
    ''' position. CarOldSet then makes the old points equal the new ones, and CarDirect sets the
    ''' velocity from the spawn notch.
    ''' </summary>
    Private Sub Frm_Car_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Car.Left = 0
        Me.Car.Top = 0
        Car.SizeMode = PictureBoxSizeMode.CenterImage

        Me.car_turn = 0
        Me.car_turnrag = 0
        Me.car_dir = 0
        Me.car_img_dir = 0

        Call CarReSet()
        Call CarSet(Me.car_img_dir)
        Call CarOldSet()
        Call CarDirect()
    End Sub

    ''' <summary>
    ''' Moving comes before turning, so a notch change made by CarTurn affects the next tick's move.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Call CarMove()
        Call CarTurn()
    End Sub

    ''' <summary>
    ''' Rotates each offset about a pivot with x' = cos a·x + sin a·y and y' = -sin a·x + cos a·y,
    ''' where a = 360 - direct. The offset turns by direct degrees clockwise on screen: with direct
    ''' 90, an offset of (10, 0) becomes (0, 10), pointing down. The center and light pivot on the
    ''' form's middle, while the four corners pivot on the rotated center.
    ''' </summary>
    Private Sub CarSet(ByVal direct As Integer)
        Dim angle As Integer = 360 - direct
        Dim turned_y As Double
        Dim turned_x As Double
        Dim x_pos As Integer
        Dim y_pos As Integer

        ' car_X and car_Y are the screen coordinates of the picture's middle, and the Double
        ' result is rounded when stored in the Integer.
        Me.car_X = Me.Left + Me.Car.Width / 2
        Me.car_Y = Me.Top + Me.Car.Height / 2

        Dim center_xpos As Integer = Me.car_X + C_x(Me.car_no)
        Dim center_ypos As Integer = Me.car_Y + C_y(Me.car_no)

        'center
        x_pos = center_xpos - Me.car_X
        y_pos = center_ypos - Me.car_Y
        turned_x = Math.Cos(ToRadian(angle)) * x_pos + Math.Sin(ToRadian(angle)) * y_pos
        turned_y = Math.Sin(-ToRadian(angle)) * x_pos + Math.Cos(ToRadian(angle)) * y_pos
        center_xpos = turned_x + Me.car_X
        center_ypos = turned_y + Me.car_Y

        'light
        Dim light_xpos As Integer = Me.car_X + Light_x(Me.car_no) + (car_speed(Me.car_no) * -1)
        Dim light_ypos As Integer = Me.car_Y + Light_y(Me.car_no)

        x_pos = light_xpos - Me.car_X
        y_pos = light_ypos - Me.car_Y
        turned_x = Math.Cos(ToRadian(angle)) * x_pos + Math.Sin(ToRadian(angle)) * y_pos
        turned_y = Math.Sin(-ToRadian(angle)) * x_pos + Math.Cos(ToRadian(angle)) * y_pos
        light_xpos = turned_x + Me.car_X
        light_ypos = turned_y + Me.car_Y

        'front_left
        Dim front_left_xpos As Integer = center_xpos + F_Lx(Me.car_no)
        Dim front_left_ypos As Integer = center_ypos + F_Ly(Me.car_no)

        'front_right
        Dim front_right_xpos As Integer = center_xpos + F_Rx(Me.car_no)
        Dim front_right_ypos As Integer = center_ypos + F_Ry(Me.car_no)

        'rear_left
        Dim rear_left_xpos As Integer = center_xpos + R_Lx(Me.car_no)
        Dim rear_left_ypos As Integer = center_ypos + R_Ly(Me.car_no)

        'rear_right
        Dim rear_right_xpos As Integer = center_xpos + R_Rx(Me.car_no)
        Dim rear_right_ypos As Integer = center_ypos + R_Ry(Me.car_no)

        'front_left
        x_pos = front_left_xpos - center_xpos
        y_pos = front_left_ypos - center_ypos
        turned_x = Math.Cos(ToRadian(angle)) * x_pos + Math.Sin(ToRadian(angle)) * y_pos
        turned_y = Math.Sin(-ToRadian(angle)) * x_pos + Math.Cos(ToRadian(angle)) * y_pos
        front_left_xpos = turned_x + center_xpos
        front_left_ypos = turned_y + center_ypos

        'front_right
        x_pos = front_right_xpos - center_xpos
        y_pos = front_right_ypos - center_ypos
        turned_x = Math.Cos(ToRadian(angle)) * x_pos + Math.Sin(ToRadian(angle)) * y_pos
        turned_y = Math.Sin(-ToRadian(angle)) * x_pos + Math.Cos(ToRadian(angle)) * y_pos
        front_right_xpos = turned_x + center_xpos
        front_right_ypos = turned_y + center_ypos

        'rear_left
        x_pos = rear_left_xpos - center_xpos
        y_pos = rear_left_ypos - center_ypos
        turned_x = Math.Cos(ToRadian(angle)) * x_pos + Math.Sin(ToRadian(angle)) * y_pos
        turned_y = Math.Sin(-ToRadian(angle)) * x_pos + Math.Cos(ToRadian(angle)) * y_pos
        rear_left_xpos = turned_x + center_xpos
        rear_left_ypos = turned_y + center_ypos

        'rear_right
        x_pos = rear_right_xpos - center_xpos
        y_pos = rear_right_ypos - center_ypos
        turned_x = Math.Cos(ToRadian(angle)) * x_pos + Math.Sin(ToRadian(angle)) * y_pos
        turned_y = Math.Sin(-ToRadian(angle)) * x_pos + Math.Cos(ToRadian(angle)) * y_pos
        rear_right_xpos = turned_x + center_xpos
        rear_right_ypos = turned_y + center_ypos

        '物体位置保存
        Sharing_Center(Me.obj_no, _X) = center_xpos
        Sharing_Center(Me.obj_no, _Y) = center_ypos
        Sharing_Dir(Me.obj_no) = Me.car_img_dir
        Sharing_Turn(Me.obj_no) = Me.car_turn

        Sharing_Light(Me.obj_no, _X) = light_xpos
        Sharing_Light(Me.obj_no, _Y) = light_ypos

        Sharing_Front_Left(Me.obj_no, _X) = front_left_xpos
        Sharing_Front_Left(Me.obj_no, _Y) = front_left_ypos
        Sharing_Front_Right(Me.obj_no, _X) = front_right_xpos
        Sharing_Front_Right(Me.obj_no, _Y) = front_right_ypos

        Sharing_Rear_Left(Me.obj_no, _X) = rear_left_xpos
        Sharing_Rear_Left(Me.obj_no, _Y) = rear_left_ypos
        Sharing_Rear_Right(Me.obj_no, _X) = rear_right_xpos
        Sharing_Rear_Right(Me.obj_no, _Y) = rear_right_ypos
    End Sub

    ''' <summary>
    ''' Copies the center and the four corners into the Old arrays, but not the light, direction or
    ''' turn. Calling it before CarSet keeps the previous tick, and calling it after makes old and
    ''' new equal.
    ''' </summary>
    Private Sub CarOldSet()
        Sharing_OldCenter(Me.obj_no, _X) = Sharing_Center(Me.obj_no, _X)
        Sharing_OldCenter(Me.obj_no, _Y) = Sharing_Center(Me.obj_no, _Y)

        Sharing_OldFront_Left(Me.obj_no, _X) = Sharing_Front_Left(Me.obj_no, _X)
        Sharing_OldFront_Left(Me.obj_no, _Y) = Sharing_Front_Left(Me.obj_no, _Y)

        Sharing_OldFront_Right(Me.obj_no, _X) = Sharing_Front_Right(Me.obj_no, _X)
        Sharing_OldFront_Right(Me.obj_no, _Y) = Sharing_Front_Right(Me.obj_no, _Y)

        Sharing_OldRear_Left(Me.obj_no, _X) = Sharing_Rear_Left(Me.obj_no, _X)
        Sharing_OldRear_Left(Me.obj_no, _Y) = Sharing_Rear_Left(Me.obj_no, _Y)

        Sharing_OldRear_Right(Me.obj_no, _X) = Sharing_Rear_Right(Me.obj_no, _X)
        Sharing_OldRear_Right(Me.obj_no, _Y) = Sharing_Rear_Right(Me.obj_no, _Y)
    End Sub

    Private Sub CarMove()
        Me.Left = Me.Left + car_speedX
        Me.Top = Me.Top + car_speedY

        ' CarOldSet comes before CarSet so the Old arrays keep last tick's points while the
        ' current arrays get the new ones.
        Call CarOldSet()
        Call CarSet(Me.car_img_dir)

        ' The right and bottom limits use area_width and area_height directly, so with area_width
        ' 1920 and car_width 64 a car resets once car_X passes 2048.
        If car_X < area_x + car_width * -2 Or car_X > area_width + car_width * 2 Or car_Y < area_y + car_height * -2 Or car_Y > area_height + car_height * 2 Then
            ' The car stays hidden while it moves to its new edge. CarOldSet after CarSet leaves
            ' the Old arrays with no trace of the previous position.
            Me.Car.Visible = False
            Call CarReSet()
            Call CarSet(Me.car_img_dir)
            Call CarOldSet()
            Call CarDirect()
            Me.Car.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The picture steps 5 degrees per tick toward car_turn_dir, while car_dir lags and moves one
    ''' notch each time car_turnrag passes car_grip plus a tenth of car_pain, rounded down. With
    ''' car_grip 5 and car_pain 0, a notch step happens every 7th tick.
    ''' </summary>
    Private Sub CarTurn()
        Select Case Me.car_turn
            Case 0

                ' New turns start only while the middle lies between 10% and 80% of area_width and
                ' area_height. The roll passes for draws from 0 up to car_love rounded down, out
                ' of 0 to 109, so car_love 10 passes 11 of 110 draws. A nonzero turn then gets a
                ' target from 0 to 340.
                If car_X > area_width * 0.1 And car_X < area_width * 0.8 And car_Y > area_height * 0.1 And car_Y < area_height * 0.8 Then
                    If rnd.Next(0, 110) <= ToRoundDown(car_love(car_no), 0) Then
                        car_turn = rnd.Next(-1, 2)
                        If Not car_turn = 0 Then
                            car_turn_dir = rnd.Next(0, 35) * 10
                        End If
                    End If
                End If

                ' Palette column car_turn + 1 maps the turns -1, 0 and 1 to columns 0, 1 and 2.
                Me.Palette1.Image = Palette(Me.car_no, car_turn + 1)
                Call CarImageSet()
            Case -1
                ' Past the threshold, car_dir moves one notch down, wrapping from 0 to 35, and the
                ' velocity is recalculated. If the notch already matches the picture angle, the
                ' turn ends instead.
                If car_turnrag > (car_grip(Me.car_no) + ToRoundDown(car_pain(Me.car_no) * 0.1, 0)) Then
                    If (Me.car_dir * 10) = car_img_dir Then
                        Me.car_turn = 0
                    Else
                        Me.car_dir = Me.car_dir - 1
                        If Me.car_dir < 0 Then
                            Me.car_dir = 35
                        End If

                        Call CarDirect()
                    End If
                    Me.car_turnrag = 0
                Else
                    Me.car_turnrag = Me.car_turnrag + 1

                    ' The picture keeps rotating only while it has not reached the target and
                    ' stays within 100 degrees of car_dir * 10.
                    If Not Me.car_img_dir = Me.car_turn_dir And Math.Abs(Me.car_img_dir - Me.car_dir * 10) < 100 Then

                        Me.car_img_dir = Me.car_img_dir - 5
                        If Me.car_img_dir < 0 Then
                            Me.car_img_dir = 360 + Me.car_img_dir
                        End If

                        ' Within 50 degrees of the movement direction, the turn's own palette
                        ' column is shown, otherwise column 2. Column 1 is shown once the target
                        ' is reached.
                        If Math.Abs(Me.car_img_dir - Me.car_dir * 10) < 50 Then
                            Me.Palette1.Image = Palette(Me.car_no, car_turn + 1)
                        Else
                            Me.Palette1.Image = Palette(Me.car_no, 2)
                        End If

                        Call CarImageSet()
                    Else
                        If Me.car_img_dir = Me.car_turn_dir Then
                            Me.Palette1.Image = Palette(Me.car_no, 1)
                            Call CarImageSet()
                        End If
                    End If
                End If
            Case 1
                ' Mirrors the -1 branch: the notch rises with Mod 36, the picture angle rises with
                ' Mod 360, and the fallback palette column is 0.
                If car_turnrag > (car_grip(Me.car_no) + ToRoundDown(car_pain(Me.car_no) * 0.1, 0)) Then
                    If Me.car_dir * 10 = Me.car_img_dir Then
                        Me.car_turn = 0
                    Else
                        Me.car_dir = (Me.car_dir + 1) Mod 36
                        Call CarDirect()
                    End If
                    Me.car_turnrag = 0
                Else
                    Me.car_turnrag = Me.car_turnrag + 1

                    If Not Me.car_img_dir = Me.car_turn_dir And Math.Abs(Me.car_img_dir - Me.car_dir * 10) < 100 Then
                        Me.car_img_dir = (Me.car_img_dir + 5) Mod 360

                        If Math.Abs(Me.car_img_dir - Me.car_dir * 10) < 50 Then
                            Me.Palette1.Image = Palette(Me.car_no, car_turn + 1)
                        Else
                            Me.Palette1.Image = Palette(Me.car_no, 0)
                        End If

                        Call CarImageSet()
                    Else
                        If Me.car_img_dir = Me.car_turn_dir Then
                            Me.Palette1.Image = Palette(Me.car_no, 1)
                            Call CarImageSet()
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Picks a new car for the slot and places the form just outside one edge, heading inward.
    ''' </summary>
    Private Sub CarReSet()
        Dim area As Integer

        ' Put_DrdIniFile receives the car number from the previous spawn, before a new one is
        ' drawn.
        If drss_ver = "S" Or drss_ver = "T" Then
            Call Put_DrdIniFile(Me.car_no)
        End If

        ' Draws again until the car differs from Sharing_Sub_No for this slot, and the result goes
        ' into Sharing_No.
        Do
            Me.car_no = rnd.Next(0, car_select_count)
        Loop While Me.car_no = Sharing_Sub_No(obj_no)

        Sharing_No(obj_no) = Me.car_no

        ' Each spawn raises dirt by 0.05, pain by 0.02 and love by 0.18, each only while below
        ' 100. It then takes 0.5% of dirt and of pain off love. With dirt 20.05 and pain 10.02
        ' that costs 0.1 + 0.05, leaving love roughly 0.03 higher, and love is held at 0 or above.
        If drss_ver = "S" Or drss_ver = "T" Then
            If car_dirt(Me.car_no) < 100 Then
                car_dirt(Me.car_no) = ToRoundDown((car_dirt(Me.car_no) + 0.05), 3)
            End If

            If car_pain(Me.car_no) < 100 Then
                car_pain(Me.car_no) = ToRoundDown((car_pain(Me.car_no) + 0.02), 3)
            End If

            If car_love(Me.car_no) < 100 Then
                car_love(Me.car_no) = ToRoundDown((car_love(Me.car_no) + 0.18), 3)
            End If

            car_love(Me.car_no) = car_love(Me.car_no) - ToRoundDown(car_dirt(Me.car_no) * 0.005, 3)
            car_love(Me.car_no) = car_love(Me.car_no) - ToRoundDown(car_pain(Me.car_no) * 0.005, 3)

            If car_love(Me.car_no) < 0 Then
                car_love(Me.car_no) = 0
            End If

            ' Each respawn takes 10% of car_fuel off car_fuelmax, with a floor of 0.
            car_fuelmax(Me.car_no) = car_fuelmax(Me.car_no) - (car_fuel(Me.car_no) * 0.1)
            If car_fuelmax(Me.car_no) < 0 Then
                car_fuelmax(Me.car_no) = 0
            End If
        End If

        ' Dirtier cars are drawn more transparent: dirt 50 gives opacity 0.6 and dirt 10 gives
        ' 1.0.
        Me.Opacity = 1.1 - car_dirt(Me.car_no) * 0.01
        Me.Palette1.Image = Palette(Me.car_no, 0)
        ' Sizes come from the Palette1 control, and the Car box is made square using its width.
        Me.image_width = Me.Palette1.Width
        Me.image_height = Me.Palette1.Height
        Me.car_width = Me.image_width
        Me.car_height = Me.image_height
        Me.Car.Width = Me.car_width
        Me.Car.Height = Me.Car.Width
        Me.Width = Me.Car.Width
        Me.Height = Me.Car.Height

        Me.speed = car_speed(Me.car_no)
        ' Draws 1 to 4 for the entry edge: 1 enters from the top heading down, 2 from the right
        ' heading left, 3 from the bottom heading up, 4 from the left heading right. Each start
        ' sits just off its edge at a random spot along it.
        area = rnd.Next(1, 5)

        Select Case area
            Case 1
                Me.car_dir = 27
                Me.car_img_dir = Me.car_dir * 10
                Me.Left = rnd.Next(0, area_width)
                Me.Top = Me.car_height * -1
            Case 2
                Me.car_dir = 0
                Me.car_img_dir = Me.car_dir * 10
                Me.Left = area_width + car_width
                Me.Top = rnd.Next(0, area_height)
            Case 3
                Me.car_dir = 9
                Me.car_img_dir = Me.car_dir * 10
                Me.Left = rnd.Next(0, area_width)
                Me.Top = area_height + car_height
            Case 4
                Me.car_dir = 18
                Me.car_img_dir = Me.car_dir * 10
                Me.Left = Me.car_width * -1
                Me.Top = rnd.Next(0, area_height)
        End Select
        ' A respawned car starts straight, though car_turnrag keeps its old value.
        Me.car_turn = 0
    End Sub

    ''' <summary>
    ''' Splits speed linearly between x and y, so the two parts sum to speed before rounding. Notch 0
    ''' is left, 9 up, 18 right, 27 down. With speed 9, notch 4 gives X -5 and Y -4.
    ''' </summary>
    Private Sub CarDirect()
        ' A notch outside 0 to 36 matches no branch and leaves the old velocity, and notch 36
        ' behaves like 0.
        If Me.car_dir >= 0 And Me.car_dir <= 9 Then
            Me.car_speedX = ToHalfAdjust((Me.speed / 9) * (9 - Me.car_dir) * -1, 0)
            Me.car_speedY = ToHalfAdjust((Me.speed / 9) * Me.car_dir * -1, 0)
        ElseIf Me.car_dir >= 10 And Me.car_dir <= 18 Then
            ' Notch 10 with speed 9 gives X 1 and Y -8, just right of straight up.
            Me.car_speedX = ToHalfAdjust((Me.speed / 9) * (9 - (18 - Me.car_dir)), 0)
            Me.car_speedY = ToHalfAdjust((Me.speed / 9) * (18 - Me.car_dir) * -1, 0)
        ElseIf Me.car_dir >= 19 And Me.car_dir <= 27 Then
            Me.car_speedX = ToHalfAdjust((Me.speed / 9) * (9 - (36 - Me.car_dir)) * -1, 0)
            Me.car_speedY = ToHalfAdjust((Me.speed / 9) * (18 - Me.car_dir) * -1, 0)
        ElseIf Me.car_dir >= 28 And Me.car_dir <= 36 Then
            Me.car_speedX = ToHalfAdjust((Me.speed / 9) * (9 - (36 - Me.car_dir)) * -1, 0)
            Me.car_speedY = ToHalfAdjust((Me.speed / 9) * (36 - Me.car_dir), 0)
        End If
    End Sub

    ''' <summary>
    ''' Draws the palette image rotated by car_img_dir into the Car box through ShowRotated, then
    ''' repaints at once rather than at the next paint cycle.
    ''' </summary>
    Private Sub CarImageSet()
        ShowRotated(Me.Car, Me.Palette1.Image, Me.car_img_dir, Color.Black)
        Me.Car.Refresh()
    End Sub

    Private Sub CarImageSet2()
        Dim src As Bitmap
        Dim canvas As Graphics
        Dim rct As Rectangle

        ' Treats Palette1's image as a grid nine cells wide, indexed by car_img_dir, so angle 20
        ' takes column 2, row 2 as the source origin.
        rct = New Rectangle(Me.car_img_dir Mod 9 * Me.car_width, ToRoundDown(Me.car_img_dir / 9, 0) * Me.car_height, (Me.car_img_dir Mod 9 * Me.car_width) + Me.car_width, (ToRoundDown(Me.car_img_dir / 9, 0) * Me.car_height) + Me.car_height)
        ' src and canvas are disposed after drawing, while the new bitmap stays on Car.
        src = New Bitmap(Me.Palette1.Image)
        With Me.Car
            .Image = New Bitmap(Me.car_width, Me.car_height)
            canvas = Graphics.FromImage(.Image)
        End With
        canvas.DrawImage(src, 0, 0, rct, GraphicsUnit.Pixel)
        src.Dispose()
        canvas.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the shared-array slot this car writes to; it must be called before the form loads.
    ''' </summary>
    Public Sub Object_No(ByVal o_no As Integer)
        obj_no = o_no
    End Sub
End Class
