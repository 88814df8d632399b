<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SceltaOra
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.pic33 = New System.Windows.Forms.PictureBox()
        Me.Pic4 = New System.Windows.Forms.PictureBox()
        Me.Pic3 = New System.Windows.Forms.PictureBox()
        Me.Pic2 = New System.Windows.Forms.PictureBox()
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.LabelItem1 = New DevComponents.DotNetBar.LabelItem()
        Me.entra = New DevComponents.DotNetBar.ButtonX()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pic33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(12, 136)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(36, 20)
        Me.TextBox22.TabIndex = 99
        Me.TextBox22.Visible = False
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX5.ImageFixedSize = New System.Drawing.Size(25, 25)
        Me.ButtonX5.Location = New System.Drawing.Point(160, 80)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2, 13, 2, 13)
        Me.ButtonX5.Size = New System.Drawing.Size(41, 30)
        Me.ButtonX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ButtonX5.TabIndex = 98
        Me.ButtonX5.Text = "-"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX4.ImageFixedSize = New System.Drawing.Size(25, 25)
        Me.ButtonX4.Location = New System.Drawing.Point(120, 80)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(13, 2, 13, 2)
        Me.ButtonX4.Size = New System.Drawing.Size(41, 30)
        Me.ButtonX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ButtonX4.TabIndex = 97
        Me.ButtonX4.Text = "+"
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX3.ImageFixedSize = New System.Drawing.Size(25, 25)
        Me.ButtonX3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Right
        Me.ButtonX3.Location = New System.Drawing.Point(78, 80)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2, 13, 2, 13)
        Me.ButtonX3.Size = New System.Drawing.Size(41, 30)
        Me.ButtonX3.StopPulseOnMouseOver = False
        Me.ButtonX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX3.TabIndex = 96
        Me.ButtonX3.Text = "-"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX2.ImageFixedSize = New System.Drawing.Size(25, 25)
        Me.ButtonX2.Location = New System.Drawing.Point(38, 80)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(13, 2, 13, 2)
        Me.ButtonX2.Size = New System.Drawing.Size(41, 30)
        Me.ButtonX2.TabIndex = 95
        Me.ButtonX2.Text = "+"
        '
        'pic33
        '
        Me.pic33.Location = New System.Drawing.Point(123, 26)
        Me.pic33.Name = "pic33"
        Me.pic33.Size = New System.Drawing.Size(37, 54)
        Me.pic33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic33.TabIndex = 94
        Me.pic33.TabStop = False
        '
        'Pic4
        '
        Me.Pic4.Location = New System.Drawing.Point(160, 26)
        Me.Pic4.Name = "Pic4"
        Me.Pic4.Size = New System.Drawing.Size(37, 54)
        Me.Pic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic4.TabIndex = 93
        Me.Pic4.TabStop = False
        '
        'Pic3
        '
        Me.Pic3.Image = My.Resources.DubbelAan
        Me.Pic3.Location = New System.Drawing.Point(112, 26)
        Me.Pic3.Name = "Pic3"
        Me.Pic3.Size = New System.Drawing.Size(12, 54)
        Me.Pic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic3.TabIndex = 92
        Me.Pic3.TabStop = False
        '
        'Pic2
        '
        Me.Pic2.ErrorImage = My.Resources.Empty
        Me.Pic2.Location = New System.Drawing.Point(78, 26)
        Me.Pic2.Name = "Pic2"
        Me.Pic2.Size = New System.Drawing.Size(37, 54)
        Me.Pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic2.TabIndex = 91
        Me.Pic2.TabStop = False
        '
        'Pic1
        '
        Me.Pic1.Location = New System.Drawing.Point(42, 26)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(37, 54)
        Me.Pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic1.TabIndex = 90
        Me.Pic1.TabStop = False
        '
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.Bar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Bar1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelItem1})
        Me.Bar1.Location = New System.Drawing.Point(0, 0)
        Me.Bar1.MinimumSize = New System.Drawing.Size(0, 20)
        Me.Bar1.Name = "Bar1"
        Me.Bar1.Size = New System.Drawing.Size(238, 20)
        Me.Bar1.Stretch = True
        Me.Bar1.TabIndex = 100
        Me.Bar1.TabStop = False
        Me.Bar1.Text = "Bar1"
        '
        'LabelItem1
        '
        Me.LabelItem1.ForeColor = System.Drawing.Color.White
        Me.LabelItem1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Bottom
        Me.LabelItem1.Name = "LabelItem1"
        Me.LabelItem1.Text = " Scelta Orario -  PRIRATOR S.r.l."
        '
        'entra
        '
        Me.entra.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.entra.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.entra.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.entra.EnableMarkup = False
        Me.entra.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.entra.ImageFixedSize = New System.Drawing.Size(50, 50)
        Me.entra.Location = New System.Drawing.Point(54, 116)
        Me.entra.Name = "entra"
        Me.entra.Size = New System.Drawing.Size(126, 53)
        Me.entra.TabIndex = 101
        Me.entra.Text = "CONFERMA"
        Me.entra.TextColor = System.Drawing.Color.White
        '
        'Timer1
        '
        Me.Timer1.Interval = 250
        '
        'Timer2
        '
        Me.Timer2.Interval = 250
        '
        'Timer3
        '
        Me.Timer3.Interval = 250
        '
        'Timer4
        '
        Me.Timer4.Interval = 250
        '
        'SceltaOra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(238, 181)
        Me.ControlBox = False
        Me.Controls.Add(Me.entra)
        Me.Controls.Add(Me.Bar1)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.ButtonX5)
        Me.Controls.Add(Me.ButtonX4)
        Me.Controls.Add(Me.ButtonX3)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.pic33)
        Me.Controls.Add(Me.Pic4)
        Me.Controls.Add(Me.Pic3)
        Me.Controls.Add(Me.Pic2)
        Me.Controls.Add(Me.Pic1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SceltaOra"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scelta orario"
        CType(Me.pic33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pic33 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic4 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents entra As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
End Class
