<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Car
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
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Palette1 = New System.Windows.Forms.PictureBox()
        Me.Car = New System.Windows.Forms.PictureBox()
        CType(Me.Palette1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Car, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'Palette1
        '
        Me.Palette1.BackColor = System.Drawing.Color.White
        Me.Palette1.Location = New System.Drawing.Point(0, 96)
        Me.Palette1.Name = "Palette1"
        Me.Palette1.Size = New System.Drawing.Size(100, 100)
        Me.Palette1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Palette1.TabIndex = 17
        Me.Palette1.TabStop = False
        Me.Palette1.Visible = False
        '
        'Car
        '
        Me.Car.BackColor = System.Drawing.Color.Black
        Me.Car.Location = New System.Drawing.Point(0, 0)
        Me.Car.Name = "Car"
        Me.Car.Size = New System.Drawing.Size(90, 90)
        Me.Car.TabIndex = 16
        Me.Car.TabStop = False
        '
        'Frm_Car
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(320, 240)
        Me.Controls.Add(Me.Palette1)
        Me.Controls.Add(Me.Car)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_Car"
        Me.ShowInTaskbar = False
        Me.Text = "Frm_Car"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Black
        CType(Me.Palette1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Car, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Palette1 As System.Windows.Forms.PictureBox
    Friend WithEvents Car As System.Windows.Forms.PictureBox
End Class
