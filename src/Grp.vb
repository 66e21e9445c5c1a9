' Turns images by whole degrees for the window classes. Rotate first makes quarter turns with
' RotateFlip, then draws the remaining angle through a rotation matrix into a new bitmap sized to
' the turned bounds. ShowRotated wraps this for a PictureBox and frees the image it replaces.
Option Strict On
Module Grp
    Public Function Rotate(ByVal Source As Image, ByVal Degree As Integer, ByVal BackColor As Color) As Image
        If IsNothing(Source) Then Throw New NullReferenceException("Sourceに値が設定されていません。")
        ' A negative angle becomes its positive equivalent, so -30 becomes 330.
        If Degree < 0 Then Degree = 360 - ((0 - Degree) Mod 360)

        ' RotateFlip changes the image in place, so it works on a copy, which is freed at the end.
        Dim img As Image = CType(Source.Clone(), Image)
        ' The quarter count minus one picks the turn, so 200 gives 2 - 1 = 1, which is a 180 turn
        ' with 20 left over. Angles below 90 give -1, so no case matches and the full angle is
        ' drawn.
        Select Case ((Degree \ 90) Mod 4) - 1
            Case 0
                img.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Degree = Degree Mod 90
            Case 1
                img.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Degree = Degree Mod 90
            Case 2
                img.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Degree = Degree Mod 90
        End Select

        ' XS shifts the drawing right so the turned left edge is not cut off. For a 32 by 32 frame
        ' at 30 degrees, XS is 16 and the bitmap is 44 by 44.
        Dim XS As Single = CSng(img.Height * Math.Sin(ToRadian(Degree)))
        Dim WD As Integer = CInt(img.Width * Math.Cos(ToRadian(Degree)) + XS)
        Dim HT As Integer = CInt(img.Height * Math.Cos(ToRadian(Degree)) + img.Width * Math.Sin(ToRadian(Degree)))

        Dim dst As New Bitmap(WD, HT)
        Dim g As Graphics = Graphics.FromImage(dst)
        Dim m As New Drawing2D.Matrix
        m.Translate(XS, 0)
        m.Rotate(Degree)
        g.Transform = m

        g.DrawImage(img, New Point(0, 0))
        g.Dispose()
        m.Dispose()
        img.Dispose()
        Return dst
    End Function

    ''' <summary>Shows Source turned by Degree in Box and frees the picture that it replaces.</summary>
    Public Sub ShowRotated(ByVal Box As PictureBox, ByVal Source As Image, ByVal Degree As Integer, ByVal BackColor As Color)
        Dim old As Image = Box.Image
        Box.Image = Rotate(Source, Degree, BackColor)
        If Not old Is Nothing Then old.Dispose()
    End Sub
End Module
