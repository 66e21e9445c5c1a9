''' <summary>
''' Keeps a window centred over one shared object's light point and shows the Palette1 picture
''' turned by that object's direction. Load sizes the window, and each Timer1 tick reads
''' Sharing_Light and Sharing_Dir for obj_no, moves the window and redraws. Object_No is set before
''' showing, since Load already reads obj_no.
''' </summary>
Public Class Frm_Light
    Dim image_width As Integer
    Dim image_height As Integer
    Dim obj_no As Integer
    Dim light_img_dir As Integer
    Dim light_width As Integer
    Dim light_height As Integer

    Private Sub Frm_Light_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        image_width = Palette1.Width
        image_height = Palette1.Height
        light_width = image_width
        light_height = image_height

        Light.Width = light_width
        ' The box is square and sized by the palette width.
        Light.Height = Light.Width
        Me.Width = Light.Width
        Me.Height = Light.Height

        Light.Left = 0
        Light.Top = 0

        Light.SizeMode = PictureBoxSizeMode.CenterImage

        LightMove()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        LightMove()
    End Sub
    Private Sub LightMove()
        light_img_dir = Sharing_Dir(obj_no)

        ' It follows Sharing_Light, not the object's centre.
        Me.Left = CInt(Sharing_Light(obj_no, _X) - Me.Width / 2)
        Me.Top = CInt(Sharing_Light(obj_no, _Y) - Me.Height / 2)
        LightImageSet()
    End Sub
    Private Sub LightImageSet()
        ' The previous turned picture is freed here on every tick.
        ShowRotated(Light, Palette1.Image, light_img_dir, Color.Gray)
        ' Repaints at once rather than waiting for the next paint message.
        Light.Refresh()
    End Sub
    Sub Object_No(ByVal o_no As Integer)
        obj_no = o_no
    End Sub
End Class
