''' <summary>
''' Stand-in for the companion program's car file (NAME.DRD), which cannot be had here: a class
''' library holding one add-on car, with only the members that DRSS's Get_DrdIniFile reads.
''' Set_Parameter fills them. Its pictures are blank one-colour placeholders.
''' </summary>
Public Class Parameters
    Public ver As Integer
    Public car_palette(2) As Bitmap
    Public car_name As String
    Public car_love, car_dirt, car_pain, car_fuel As Single
    Public car_grip, car_speed, car_difficulty As Integer
    Public C_x, C_y, Light_x, Light_y As Integer
    Public F_Lx, F_Ly, F_Rx, F_Ry, R_Lx, R_Ly, R_Rx, R_Ry As Integer
    Public f_size, R_Size As Integer

    Public Sub Set_Parameter()
        ver = 1
        ' Turning left, straight and turning right, as DRSS's palette columns 0, 1 and 2.
        For i As Integer = 0 To 2
            car_palette(i) = New Bitmap(68, 30)
            Using g As Graphics = Graphics.FromImage(car_palette(i))
                g.Clear(Color.Magenta)
            End Using
        Next
        car_name = "TYPE DRD"
        car_love = 25
        car_dirt = 10
        car_pain = 20
        car_fuel = 10
        car_grip = 3
        car_speed = 6
        car_difficulty = 40
        C_x = 0
        C_y = 0
        Light_x = -50
        Light_y = 0
        F_Lx = -22 : F_Ly = 10
        F_Rx = -22 : F_Ry = -10
        R_Lx = 22 : R_Ly = 10
        R_Rx = 22 : R_Ry = -10
        f_size = 4
        R_Size = 5
    End Sub
End Class
