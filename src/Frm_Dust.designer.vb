<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Dust
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Dust))
        Me.Dust = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.L_Dust_List = New System.Windows.Forms.ImageList(Me.components)
        Me.R_Dust_List = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Dust_List = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Dust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dust
        '
        Me.Dust.BackColor = System.Drawing.Color.Black
        Me.Dust.Location = New System.Drawing.Point(0, 0)
        Me.Dust.Name = "Dust"
        Me.Dust.Size = New System.Drawing.Size(90, 90)
        Me.Dust.TabIndex = 64
        Me.Dust.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 90
        '
        'L_Dust_List
        '
        Me.L_Dust_List.ImageStream = CType(resources.GetObject("L_Dust_List.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.L_Dust_List.TransparentColor = System.Drawing.Color.Transparent
        Me.L_Dust_List.Images.SetKeyName(0, "dul01.gif")
        Me.L_Dust_List.Images.SetKeyName(1, "dul01.gif")
        Me.L_Dust_List.Images.SetKeyName(2, "dul02.gif")
        Me.L_Dust_List.Images.SetKeyName(3, "dul02.gif")
        Me.L_Dust_List.Images.SetKeyName(4, "dul03.gif")
        Me.L_Dust_List.Images.SetKeyName(5, "dul03.gif")
        Me.L_Dust_List.Images.SetKeyName(6, "dul04.gif")
        Me.L_Dust_List.Images.SetKeyName(7, "dul04.gif")
        '
        'R_Dust_List
        '
        Me.R_Dust_List.ImageStream = CType(resources.GetObject("R_Dust_List.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.R_Dust_List.TransparentColor = System.Drawing.Color.Transparent
        Me.R_Dust_List.Images.SetKeyName(0, "dur01.gif")
        Me.R_Dust_List.Images.SetKeyName(1, "dur01.gif")
        Me.R_Dust_List.Images.SetKeyName(2, "dur02.gif")
        Me.R_Dust_List.Images.SetKeyName(3, "dur02.gif")
        Me.R_Dust_List.Images.SetKeyName(4, "dur03.gif")
        Me.R_Dust_List.Images.SetKeyName(5, "dur03.gif")
        Me.R_Dust_List.Images.SetKeyName(6, "dur04.gif")
        Me.R_Dust_List.Images.SetKeyName(7, "dur04.gif")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 96)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 90)
        Me.PictureBox1.TabIndex = 70
        Me.PictureBox1.TabStop = False
        '
        'Dust_List
        '
        Me.Dust_List.ImageStream = CType(resources.GetObject("Dust_List.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Dust_List.TransparentColor = System.Drawing.Color.Transparent
        Me.Dust_List.Images.SetKeyName(0, "dur01.gif")
        Me.Dust_List.Images.SetKeyName(1, "dur01.gif")
        Me.Dust_List.Images.SetKeyName(2, "dur02.gif")
        Me.Dust_List.Images.SetKeyName(3, "dur02.gif")
        Me.Dust_List.Images.SetKeyName(4, "dur03.gif")
        Me.Dust_List.Images.SetKeyName(5, "dur03.gif")
        Me.Dust_List.Images.SetKeyName(6, "dur04.gif")
        Me.Dust_List.Images.SetKeyName(7, "dur04.gif")
        '
        'Timer2
        '
        Me.Timer2.Interval = 110
        '
        'Frm_Dust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(320, 240)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Dust)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_Dust"
        Me.Opacity = 0.8
        Me.ShowInTaskbar = False
        Me.Text = "Frm_Dust"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Black
        CType(Me.Dust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Dust As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents L_Dust_List As System.Windows.Forms.ImageList
    Friend WithEvents R_Dust_List As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Dust_List As System.Windows.Forms.ImageList
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
