''' <summary>
''' An options dialog that loads shared settings from the Parameter module into its controls when it
''' opens. Each scroll bar, check box and radio button writes its change straight back into
''' Parameter as it happens. Parameter.Put_Parameter is called only from OK, so Cancel skips that
''' call but keeps the in-memory changes already made. On the garage tab, the one-based CarSelectBar
''' drives the zero-based car_no, and Set_Select redraws the car picture, name and four meters for
''' that car. Timer1 spins the selected car image.
''' </summary>
Public Class OptFrm
    'OK
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Call Parameter.Put_Parameter()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    'キャンセル
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    'フォームロード時
    Private Sub OptFrm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Ver.Text = Parameter.drss_ver_no
        VerMode.Text = Parameter.drss_ver
        'ガレージタブ
        CarSelectBar.Value = 1
        CarSelectBar.Maximum = Parameter.car_select_count

        ' Car 0 matches the bar value of 1 set above, so the Set_Select call at the end shows the
        ' first car.
        car_no = 0

        'フォームリソースタブ
        '-Drss Path-
        DrssPath.Text = Application.StartupPath

        'メインタブ
        'モニタ数
        ScreenCount.Text = Strings.Right("0000" & Trim(Str(Parameter.screen_count)), 4)
        ' RumpList is indexed by monitor count, and counts of five or more share image 5: three
        ' monitors use image 3, eight use image 5.
        If Parameter.screen_count < 5 Then
            Rump.Image = RumpList.Images(Parameter.screen_count)
        Else
            Rump.Image = RumpList.Images(5)
        End If

        'キャプチャ枠
        ScreenAreaXY.Text = Strings.Right("0000" & Trim(Str(Parameter.area_x)), 4) & ":" & Strings.Right("0000" & Trim(Str(Parameter.area_y)), 4)
        ' Each number is padded to four digits, so width 1920 and height 1080 give "1920:1080" and
        ' 64 gives "0064"; a five-digit value keeps only its last four digits.
        ScreenAreaWH.Text = Strings.Right("0000" & Trim(Str(Parameter.area_width)), 4) & ":" & Strings.Right("0000" & Trim(Str(Parameter.area_height)), 4)

        '走行台数
        If Parameter.car_select_count < 2 Then
            ' With fewer than two cars, the running count is forced to 1 before the bar's Value is
            ' assigned, so the Value fits inside the Maximum of 1.
            RunningBar.Maximum = 1
            Parameter.Running_count = 1
        End If
        RunningBar.Value = Parameter.Running_count

        'タイヤ跡
        If Parameter.Tiye_Line = 1 Then
            TiyeCheck.Checked = True
        End If

        '季節
        If Parameter.Night_Run = 1 Then
            ' If several season flags are 1, this order picks the first: night, snow, cherry
            ' blossom, then autumn leaves.
            NightRadio.Checked = True
        ElseIf Parameter.Snow_Run = 1 Then
            SnowRadio.Checked = True
        ElseIf Parameter.Sakura_Run = 1 Then
            SakuraRadio.Checked = True
        ElseIf Parameter.Kouyou_Run = 1 Then
            KouyouRadio.Checked = True
        Else
            NoneRadio.Checked = True
        End If

        Call Set_Select()
    End Sub
    '走行台数
    Private Sub RunningBar_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles RunningBar.Scroll
        Parameter.Running_count = RunningBar.Value
    End Sub
    'タイヤ跡許可
    Private Sub TiyeCheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TiyeCheck.CheckedChanged
        If TiyeCheck.Checked = True Then
            Parameter.Tiye_Line = 1
        Else
            Parameter.Tiye_Line = 0
        End If
    End Sub
    '夜
    Private Sub NightRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NightRadio.CheckedChanged
        If NightRadio.Checked = True Then
            Parameter.Night_Run = 1
            Parameter.Snow_Run = 0
            Parameter.Sakura_Run = 0
            Parameter.Kouyou_Run = 0
        Else
            ' Unchecking also fires when another radio takes the check; only this flag is cleared,
            ' and the newly checked radio clears the rest.
            Parameter.Night_Run = 0
        End If
    End Sub
    '桜
    Private Sub SakuraRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SakuraRadio.CheckedChanged
        If SakuraRadio.Checked = True Then
            Parameter.Sakura_Run = 1
            Parameter.Night_Run = 0
            Parameter.Snow_Run = 0
            Parameter.Kouyou_Run = 0
        Else
            Parameter.Sakura_Run = 0
        End If
    End Sub
    '紅葉
    Private Sub KouyouRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KouyouRadio.CheckedChanged
        If KouyouRadio.Checked = True Then
            Parameter.Kouyou_Run = 1
            Parameter.Night_Run = 0
            Parameter.Snow_Run = 0
            Parameter.Sakura_Run = 0
        Else
            Parameter.Kouyou_Run = 0
        End If
    End Sub
    '雪
    Private Sub SnowRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SnowRadio.CheckedChanged
        If SnowRadio.Checked = True Then
            Parameter.Snow_Run = 1
            Parameter.Night_Run = 0
            Parameter.Sakura_Run = 0
            Parameter.Kouyou_Run = 0
        Else
            Parameter.Snow_Run = 0
        End If
    End Sub
    'なし
    Private Sub NoneRadio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NoneRadio.CheckedChanged
        ' Clearing all four flags means no season is active.
        Parameter.Night_Run = 0
        Parameter.Sakura_Run = 0
        Parameter.Kouyou_Run = 0
        Parameter.Snow_Run = 0
    End Sub
    '選択バー
    Private Sub CarSelectBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles CarSelectBar.Scroll
        ' The bar starts at 1, so bar value 3 selects car 2.
        car_no = CarSelectBar.Value - 1
        Call Set_Select()
    End Sub

    '選択車表示
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' The angle advances two degrees per tick and wraps around, so 358 becomes 0.
        car_img_dir = (car_img_dir + 2) Mod 360
        ' This rotates the image that Set_Select placed in PictureBox2 and draws it into CarSelect
        ' on a black background.
        Grp.ShowRotated(CarSelect, PictureBox2.Image, car_img_dir, Color.Black)
    End Sub

    'セレクト車表示
    Private Sub Set_Select()
        PictureBox2.Image = Parameter.Palette(car_no, 1)
        CarName.Text = Parameter.car_name(car_no)
        ' Each needle angle is the value plus a fixed offset: love 30 rotates to 90. The dirt
        ' meter runs in reverse, so a dirt value of 20 gives 300.
        Meter001.Image = Grp.Rotate(Needle001.Image, CInt(Parameter.car_love(car_no) + 60), Color.Black)
        Meter002.Image = Grp.Rotate(Needle002.Image, Parameter.car_difficulty(car_no) + 60, Color.Black)
        Meter003.Image = Grp.Rotate(Needle003.Image, CInt(320 - Parameter.car_dirt(car_no)), Color.Black)
        Meter004.Image = Grp.Rotate(Needle004.Image, CInt(Parameter.car_pain(car_no) + 40), Color.Black)
    End Sub

    ''' <summary>
    ''' This angle is not reset when the car changes, so a newly selected car keeps spinning from
    ''' the current angle.
    ''' </summary>
    Dim car_img_dir As Integer  '選択車の角度
    Dim car_no As Integer '車の番号
End Class
