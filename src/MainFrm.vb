''' <summary>
''' Shows a background picture, optionally recolored to a dark or light grey tone, and opens one or
''' two car forms owned by this form, each paired with a dust form by day or a light form at night.
''' Timer1 checks the cursor on every tick and ends the program if it moved. When Tiye_Line is 1,
''' Timer1 also draws grey segments from each wheel's previous position to its current position,
''' read from the shared Sharing_ arrays. Timer2 runs only in the snow, sakura or kouyou mode and
''' scatters ten small shapes per tick over the picture. The mode flags, Running_count and the
''' shared arrays are declared outside this form.
''' </summary>
Public Class MainFrm
    '車クラス 
    Dim car1 As New Frm_Car
    Dim car2 As New Frm_Car
    'ライトクラス
    Dim light1 As New Frm_Light
    Dim light2 As New Frm_Light
    'ほこりクラス
    Dim dust1 As New Frm_Dust
    Dim dust2 As New Frm_Dust

    'マウスカーソル位置保存変数 
    Dim CurX As Integer
    Dim CurY As Integer

    '軌跡の色
    Dim tiye_color As Color = Color.Black
    Private Sub MainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'マウスカーソル位置を取得
        CurX = Cursor.Position.X
        CurY = Cursor.Position.Y
        'マウスカーソルを非表示にする
        Cursor.Hide()

        '夜間走行の場合
        If Night_Run = 1 Then
            ' With black as the transparency key, pixels painted exactly black on this form let
            ' what lies behind it show through.
            Me.TransparencyKey = Color.Black
            PictureBox1.Image = Monotone(PictureBox1.Image, 1)
            '降雪
        ElseIf Snow_Run = 1 Then
            Me.TransparencyKey = Color.Black
            PictureBox1.Image = Monotone(PictureBox1.Image, 2)
            ' The branches are ElseIf, so only the first flag set takes effect. If Night_Run is 1,
            ' Timer2 stays off even when a weather flag is also set.
            Timer2.Interval = 1
            Timer2.Enabled = True
            'さくら
        ElseIf Sakura_Run = 1 Then
            ' Sakura ticks every 50 ms and kouyou every 200 ms, so leaves pile up more slowly than
            ' petals.
            Timer2.Interval = 50
            Timer2.Enabled = True
            '紅葉の場合
        ElseIf Kouyou_Run = 1 Then
            Timer2.Interval = 200
            Timer2.Enabled = True
        End If

        'タイマー起動
        Timer1.Enabled = True

        '夜間走行無しの場合
        If Night_Run = 0 Then
            'ほこりが追う物体を決める
            dust1.Object_No(0)
            '車の物体番号を決める
            car1.Object_No(0)
            '1台目
            dust1.Show(Me)
            car1.Show(Me)
            car1.Timer1.Enabled = True
            dust1.Timer1.Enabled = True
            dust1.Timer2.Enabled = True
            If Running_count = 2 Then
                '2台目
                dust2.Object_No(1)
                car2.Object_No(1)
                dust2.Show(Me)
                car2.Show(Me)
                car2.Timer1.Enabled = True
                dust2.Timer1.Enabled = True
                dust2.Timer2.Enabled = True
            Else
                ' With one car this -1 stays in place, because Timer1_Tick only rewrites
                ' Sharing_Sub_No when two cars run.
                Sharing_Sub_No(0) = -1
            End If

        Else       '夜間走行有りの場合
            '車の物体番号を決める
            car1.Object_No(0)
            ' At night a light form is paired with each car instead of a dust form, and only one
            ' of its timers is started.
            light1.Object_No(0)
            '1台目
            car1.Show(Me)
            light1.Show(Me)
            car1.Timer1.Enabled = True
            light1.Timer1.Enabled = True
            If Running_count = 2 Then
                '2台目

                car2.Object_No(1)
                light2.Object_No(1)
                car2.Show(Me)
                light2.Show(Me)
                car2.Timer1.Enabled = True
                light2.Timer1.Enabled = True
            Else
                Sharing_Sub_No(0) = -1
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any key press ends the program, as cursor movement does.
    ''' </summary>
    Private Sub MainFrm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Application.Exit()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim cursor_pos As Point = Cursor.Position
        'マウスカーソルが動いたら、アプリケーションを終了する
        If cursor_pos.X <> CurX Or CurY <> cursor_pos.Y Then
            Application.Exit()
            ' Exit has disposed the forms, so nothing more may be drawn on them.
            Exit Sub
        Else
            CurX = cursor_pos.X
            CurY = cursor_pos.Y
        End If

        If Tiye_Line = 1 Then
            ' Each car gets four segments: front and rear, left and right. Front wheels use f_size
            ' and rear wheels use r_size, both indexed by the car's Sharing_No value.
            DrawLine(car_dirt(Sharing_No(0)), Sharing_OldFront_Left(0, _X), Sharing_OldFront_Left(0, _Y), Sharing_Front_Left(0, _X), Sharing_Front_Left(0, _Y), f_size(Sharing_No(0)))
            DrawLine(car_dirt(Sharing_No(0)), Sharing_OldRear_Left(0, _X), Sharing_OldRear_Left(0, _Y), Sharing_Rear_Left(0, _X), Sharing_Rear_Left(0, _Y), r_size(Sharing_No(0)))
            DrawLine(car_dirt(Sharing_No(0)), Sharing_OldFront_Right(0, _X), Sharing_OldFront_Right(0, _Y), Sharing_Front_Right(0, _X), Sharing_Front_Right(0, _Y), f_size(Sharing_No(0)))
            DrawLine(car_dirt(Sharing_No(0)), Sharing_OldRear_Right(0, _X), Sharing_OldRear_Right(0, _Y), Sharing_Rear_Right(0, _X), Sharing_Rear_Right(0, _Y), r_size(Sharing_No(0)))

            If Running_count = 2 Then
                DrawLine(car_dirt(Sharing_No(1)), Sharing_OldFront_Left(1, _X), Sharing_OldFront_Left(1, _Y), Sharing_Front_Left(1, _X), Sharing_Front_Left(1, _Y), f_size(Sharing_No(1)))
                DrawLine(car_dirt(Sharing_No(1)), Sharing_OldRear_Left(1, _X), Sharing_OldRear_Left(1, _Y), Sharing_Rear_Left(1, _X), Sharing_Rear_Left(1, _Y), r_size(Sharing_No(1)))
                DrawLine(car_dirt(Sharing_No(1)), Sharing_OldFront_Right(1, _X), Sharing_OldFront_Right(1, _Y), Sharing_Front_Right(1, _X), Sharing_Front_Right(1, _Y), f_size(Sharing_No(1)))
                DrawLine(car_dirt(Sharing_No(1)), Sharing_OldRear_Right(1, _X), Sharing_OldRear_Right(1, _Y), Sharing_Rear_Right(1, _X), Sharing_Rear_Right(1, _Y), r_size(Sharing_No(1)))
            End If
        End If
        If Running_count = 2 Then
            ' Each slot takes the other car's number. For example, Sharing_No {3, 5} gives
            ' Sharing_Sub_No {5, 3}.
            Sharing_Sub_No(0) = Sharing_No(1)
            Sharing_Sub_No(1) = Sharing_No(0)
        End If

    End Sub

    ''' <summary>
    ''' Paints one round-capped segment in grey, so consecutive tick segments join smoothly. For
    ''' example, dirt 40 gives RGB(80, 80, 80). Color.FromArgb throws when a component exceeds 255,
    ''' so dirt must stay within 0 to 127.
    ''' </summary>
    Private Sub DrawLine(ByVal dirt As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal size As Integer)
        Dim pen As New Pen(tiye_color, size)
        ' Drawing goes straight to the control's surface rather than into its Image, so a repaint
        ' of PictureBox1 clears it.
        Dim g As Graphics = PictureBox1.CreateGraphics()
        Dim rectangle As New Rectangle(x1 - size / 2, y1 - size / 2, size, size)

        pen.StartCap = Drawing2D.LineCap.Round
        pen.EndCap = Drawing2D.LineCap.Round
        pen.Color = Color.FromArgb(dirt * 2, dirt * 2, dirt * 2)

        g.DrawLine(pen, x1, y1, x2, y2)
        g.Dispose()
        pen.Dispose()
    End Sub


    ''' <summary>
    ''' Returns a new bitmap the size of SourceImage in which every channel equals factor × (R + G +
    ''' B). For example, pixel (90, 120, 150) sums to 360, giving about 40 with mode 1 and about 160
    ''' with mode 2.
    ''' </summary>
    Private Function Monotone(ByVal SourceImage As Image, ByVal ToneMode As Integer) As Bitmap

        Dim dstbmp As New Bitmap(SourceImage.Width, SourceImage.Height)
        Dim dg As Graphics = Graphics.FromImage(dstbmp)
        Dim ia As New System.Drawing.Imaging.ImageAttributes

        'モノトーンの色配列を用意
        Dim cm As New System.Drawing.Imaging.ColorMatrix

        If ToneMode = 1 Then ' モノトーン（黒色）
            'モノトーン
            cm.Matrix00 = 0.111
            cm.Matrix01 = 0.111
            cm.Matrix02 = 0.111
            cm.Matrix10 = 0.111
            cm.Matrix11 = 0.111
            cm.Matrix12 = 0.111
            cm.Matrix20 = 0.111
            cm.Matrix21 = 0.111
            cm.Matrix22 = 0.111
            ' Alpha passes through unchanged, and Matrix44 is the matrix's homogeneous term.
            cm.Matrix33 = 1
            cm.Matrix44 = 1
        Else ' モノトーン（白色）
            'モノトーン
            cm.Matrix00 = 0.444
            cm.Matrix01 = 0.444
            cm.Matrix02 = 0.444
            cm.Matrix10 = 0.444
            cm.Matrix11 = 0.444
            cm.Matrix12 = 0.444
            cm.Matrix20 = 0.444
            cm.Matrix21 = 0.444
            cm.Matrix22 = 0.444
            cm.Matrix33 = 1
            cm.Matrix44 = 1
        End If
        'ImageAttributesオブジェクトにモノトーンの色配列をセットする
        ia.SetColorMatrix(cm)
        '画像を描画する
        dg.DrawImage(SourceImage, New Rectangle(New Point(0, 0), SourceImage.Size), 0, 0, SourceImage.Width, SourceImage.Height, GraphicsUnit.Pixel, ia)
        dg.Dispose()
        ia.Dispose()
        Return dstbmp

    End Function

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim x As Integer
        Dim y As Integer
        Dim g As Graphics = PictureBox1.CreateGraphics()
        ' The color is chosen once per tick, so all ten leaves drawn in that tick share it.
        ' Next(0, 3) returns 0, 1 or 2, which matches the three cases.
        Dim leaf_color As Integer = rnd.Next(0, 3)
        For i As Integer = 1 To 10

            ' The upper bound of Next is exclusive, so x ranges from 0 to area_width − 1. Each
            ' shape extends right and down from that point.
            x = rnd.Next(0, area_width)
            y = rnd.Next(0, area_height)

            If Snow_Run = 1 Then
                g.FillEllipse(Brushes.White, x, y, 3, 3)
            ElseIf Sakura_Run = 1 Then
                ' A 330-degree sweep leaves a 30-degree notch, and the random start angle turns
                ' the notch differently for each petal.
                g.FillPie(Brushes.Pink, x, y, 8, 8, rnd.Next(0, 360), 330)
            ElseIf Kouyou_Run = 1 Then
                Select Case leaf_color
                    Case 0
                        g.FillPie(Brushes.DarkOrange, x, y, 15, 15, rnd.Next(0, 360), 100)

                    Case 1
                        g.FillPie(Brushes.Chocolate, x, y, 15, 15, rnd.Next(0, 360), 100)

                    Case 2
                        g.FillPie(Brushes.Crimson, x, y, 15, 15, rnd.Next(0, 360), 100)

                End Select
            End If
        Next i
        g.Dispose()

    End Sub
End Class
