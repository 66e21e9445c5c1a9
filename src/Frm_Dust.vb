''' <summary>
''' Keeps a small window centred over one shared object and shows an animated dust frame in it,
''' turned to match that object. Load sizes the window from the left image list, then each Timer1
''' tick moves it to Sharing_Center for obj_no and picks a frame from Sharing_Turn and Sharing_Dir.
''' Timer2 advances the shared frame index on its own schedule. Object_No sets obj_no, which Load
''' already reads, so it is called before the form is shown.
''' </summary>
Public Class Frm_Dust

    Dim image_width, image_height As Integer
    Dim obj_no As Integer
    Dim dust_no As Integer = 0
    Dim dust_img_dir, dust_turn As Integer
    Dim dust_width, dust_height As Integer

    Private Sub DustFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        image_width = L_Dust_List.ImageSize.Width
        image_height = L_Dust_List.ImageSize.Height

        dust_width = image_width
        dust_height = image_height

        Dust.Width = dust_width
        ' The box is square and takes its side from the image list width, so a tall frame is
        ' cropped.
        Dust.Height = Dust.Width

        ' The window matches the box exactly, so the centring in DustMove places the frame on the
        ' object.
        Me.Width = Dust.Width
        Me.Height = Dust.Height

        Dust.Left = 0
        Dust.Top = 0

        ' A turned frame is often larger than the box, so centring keeps its middle on the object
        ' and clips the corners.
        Dust.SizeMode = PictureBoxSizeMode.CenterImage
        DustMove()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        DustMove()
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        dust_no += 1
        ' The index wraps after the last image, so with four images it runs 0, 1, 2, 3, 0.
        If dust_no = L_Dust_List.Images.Count Then dust_no = 0
    End Sub
    Private Sub DustMove()
        dust_img_dir = Sharing_Dir(obj_no)
        dust_turn = Sharing_Turn(obj_no)

        ' Subtracting half the size centres the window on the object, so a centre X of 300 with
        ' width 32 gives Left 284.
        Me.Left = CInt(Sharing_Center(obj_no, _X) - Me.Width / 2)
        Me.Top = CInt(Sharing_Center(obj_no, _Y) - Me.Height / 2)

        ' Turn 0 shows the unrotated PictureBox1 image. DustImageSet draws only for -1 and 1, and
        ' any other value keeps the previous frame. A rotated frame that is replaced is freed.
        Dim old As Image = Dust.Image
        If dust_turn = 0 Then
            Dust.Image = PictureBox1.Image
        Else
            DustImageSet()
        End If
        If Not (old Is Nothing Or old Is Dust.Image Or old Is PictureBox1.Image) Then old.Dispose()
    End Sub
    Private Sub DustImageSet()
        ' Each read of an image list gives a copy, freed once it is turned.
        If dust_turn = -1 Then
            Using frame As Image = L_Dust_List.Images(dust_no)
                Dust.Image = Rotate(frame, dust_img_dir, Color.Gray)
            End Using
        ElseIf dust_turn = 1 Then
            Using frame As Image = R_Dust_List.Images(dust_no)
                Dust.Image = Rotate(frame, dust_img_dir, Color.Gray)
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Sets which shared slot this window tracks.
    ''' </summary>
    Sub Object_No(ByVal o_no As Integer)
        obj_no = o_no
    End Sub
End Class
