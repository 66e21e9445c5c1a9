<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Light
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Light))
        Me.Palette1 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Light = New System.Windows.Forms.PictureBox
        CType(Me.Palette1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Light, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Palette1
        '
        Me.Palette1.BackColor = System.Drawing.Color.White
        Me.Palette1.Image = CType(resources.GetObject("Palette1.Image"), System.Drawing.Image)
        Me.Palette1.InitialImage = CType(resources.GetObject("Palette1.InitialImage"), System.Drawing.Image)
        Me.Palette1.Location = New System.Drawing.Point(0, 96)
        Me.Palette1.Name = "Palette1"
        Me.Palette1.Size = New System.Drawing.Size(100, 100)
        Me.Palette1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Palette1.TabIndex = 17
        Me.Palette1.TabStop = False
        Me.Palette1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Light
        '
        Me.Light.BackColor = System.Drawing.Color.Black
        Me.Light.Location = New System.Drawing.Point(0, 0)
        Me.Light.Name = "Light"
        Me.Light.Size = New System.Drawing.Size(90, 90)
        Me.Light.TabIndex = 16
        Me.Light.TabStop = False
        '
        'Frm_Light
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(320, 240)
        Me.Controls.Add(Me.Light)
        Me.Controls.Add(Me.Palette1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_Light"
        Me.Opacity = 0.2
        Me.ShowInTaskbar = False
        Me.Text = "Frm_Light"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Black
        CType(Me.Palette1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Light, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Palette1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Light As System.Windows.Forms.PictureBox
End Class
