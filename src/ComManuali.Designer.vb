<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComManuali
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
        Dim GradientFillColor1 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GradientFillColor2 As DevComponents.Instrumentation.GradientFillColor = New DevComponents.Instrumentation.GradientFillColor()
        Dim GaugeText1 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText()
        Dim GaugeText2 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText()
        Dim GaugeText3 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText()
        Dim GaugeLinearScale1 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale()
        Dim GaugePointer1 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Dim GaugeSection1 As DevComponents.Instrumentation.GaugeSection = New DevComponents.Instrumentation.GaugeSection()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComManuali))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SwitchButton5 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GaugeControl1 = New DevComponents.Instrumentation.GaugeControl()
        Me.SwitchButton4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SwitchButton5)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GaugeControl1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(15, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 235)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "COMANDI"
        '
        'SwitchButton5
        '
        '
        '
        '
        Me.SwitchButton5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SwitchButton5.BorderColor = System.Drawing.Color.Black
        Me.SwitchButton5.Location = New System.Drawing.Point(22, 46)
        Me.SwitchButton5.Name = "SwitchButton5"
        Me.SwitchButton5.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SwitchButton5.OffTextColor = System.Drawing.Color.Red
        Me.SwitchButton5.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SwitchButton5.OnTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SwitchButton5.Size = New System.Drawing.Size(92, 27)
        Me.SwitchButton5.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.SwitchButton5.SwitchBackColor = System.Drawing.SystemColors.ButtonShadow
        Me.SwitchButton5.SwitchBorderColor = System.Drawing.Color.Black
        Me.SwitchButton5.TabIndex = 7
        Me.SwitchButton5.ValueFalse = "0"
        Me.SwitchButton5.ValueTrue = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(15, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Termostato ambiente"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Aqua
        Me.Label5.Location = New System.Drawing.Point(248, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "PDC"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(140, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "AUTO"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(24, 194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "CALDAIA"
        '
        'GaugeControl1
        '
        Me.GaugeControl1.BackColor = System.Drawing.Color.Transparent
        GradientFillColor1.Color1 = System.Drawing.Color.Transparent
        GradientFillColor1.Color2 = System.Drawing.Color.Transparent
        Me.GaugeControl1.Frame.BackColor = GradientFillColor1
        GradientFillColor2.BorderColor = System.Drawing.Color.Gainsboro
        GradientFillColor2.BorderWidth = 1
        GradientFillColor2.Color1 = System.Drawing.Color.Transparent
        GradientFillColor2.Color2 = System.Drawing.Color.Transparent
        Me.GaugeControl1.Frame.FrameColor = GradientFillColor2
        Me.GaugeControl1.Frame.InnerBevel = 0!
        Me.GaugeControl1.Frame.OuterBevel = 0!
        Me.GaugeControl1.Frame.RoundRectangleArc = 0!
        GaugeText1.AutoSize = False
        GaugeText1.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeText1.Location = CType(resources.GetObject("GaugeText1.Location"), System.Drawing.PointF)
        GaugeText1.Name = "Text1"
        GaugeText1.Size = New System.Drawing.SizeF(0.9915966!, 0.1512605!)
        GaugeText1.Text = "FC"
        GaugeText1.TextAlignment = DevComponents.Instrumentation.TextAlignment.BottomLeft
        GaugeText2.AutoSize = False
        GaugeText2.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeText2.Location = CType(resources.GetObject("GaugeText2.Location"), System.Drawing.PointF)
        GaugeText2.Name = "Text2"
        GaugeText2.Size = New System.Drawing.SizeF(0.9915966!, 0.184874!)
        GaugeText2.Text = "Reg."
        GaugeText2.TextAlignment = DevComponents.Instrumentation.TextAlignment.BottomCenter
        GaugeText3.AutoSize = False
        GaugeText3.BackColor.BorderColor = System.Drawing.Color.Black
        GaugeText3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GaugeText3.Location = CType(resources.GetObject("GaugeText3.Location"), System.Drawing.PointF)
        GaugeText3.Name = "Text3"
        GaugeText3.Text = "FF"
        GaugeText3.TextAlignment = DevComponents.Instrumentation.TextAlignment.BottomRight
        Me.GaugeControl1.GaugeItems.AddRange(New DevComponents.Instrumentation.GaugeItem() {GaugeText1, GaugeText2, GaugeText3})
        GaugeLinearScale1.BorderColor = System.Drawing.Color.Transparent
        GaugeLinearScale1.Labels.Interval = 0.0R
        GaugeLinearScale1.Location = CType(resources.GetObject("GaugeLinearScale1.Location"), System.Drawing.PointF)
        GaugeLinearScale1.MajorTickMarks.Interval = 1.0R
        GaugeLinearScale1.MajorTickMarks.Layout.Style = DevComponents.Instrumentation.GaugeMarkerStyle.Rectangle
        GaugeLinearScale1.MajorTickMarks.Layout.Width = 0.02!
        GaugeLinearScale1.MaxPin.Name = "MaxPin"
        GaugeLinearScale1.MaxPin.Visible = False
        GaugeLinearScale1.MaxValue = 2.0R
        GaugeLinearScale1.MinorTickMarks.Interval = 1.0R
        GaugeLinearScale1.MinorTickMarks.Layout.Length = 0.11!
        GaugeLinearScale1.MinorTickMarks.Layout.Width = 0.015!
        GaugeLinearScale1.MinPin.Name = "MinPin"
        GaugeLinearScale1.MinPin.Visible = False
        GaugeLinearScale1.Name = "Scale1"
        GaugePointer1.AllowUserChange = True
        GaugePointer1.BarStyle = DevComponents.Instrumentation.BarPointerStyle.Marker
        GaugePointer1.BulbSize = 0.0!
        GaugePointer1.CapFillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.CapFillColor.BorderWidth = 1
        GaugePointer1.CapFillColor.Color1 = System.Drawing.Color.WhiteSmoke
        GaugePointer1.CapFillColor.Color2 = System.Drawing.Color.DimGray
        GaugePointer1.CapOuterBevel = 0.0!
        GaugePointer1.CapStyle = DevComponents.Instrumentation.NeedlePointerCapStyle.ThreeDRing
        GaugePointer1.CapWidth = 0.0!
        GaugePointer1.FillColor.BorderColor = System.Drawing.Color.DimGray
        GaugePointer1.FillColor.BorderWidth = 1
        GaugePointer1.FillColor.Color1 = System.Drawing.Color.Red
        GaugePointer1.FillColor.Color2 = System.Drawing.Color.Red
        GaugePointer1.Image = CType(resources.GetObject("GaugePointer1.Image"), System.Drawing.Image)
        GaugePointer1.Length = 0.3!
        GaugePointer1.MarkerStyle = DevComponents.Instrumentation.GaugeMarkerStyle.None
        GaugePointer1.Name = "Marker"
        GaugePointer1.NeedleStyle = DevComponents.Instrumentation.NeedlePointerStyle.Thick3D
        GaugePointer1.SnapInterval = 1.0R
        GaugePointer1.ThermoBackColor.BorderColor = System.Drawing.Color.Black
        GaugePointer1.ThermoBackColor.BorderWidth = 1
        GaugePointer1.ThermoBackColor.Color1 = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        GaugePointer1.Value = 0.0R
        GaugePointer1.Width = 0.3!
        GaugeLinearScale1.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer1})
        GaugeSection1.FillColor.Color1 = System.Drawing.Color.White
        GaugeSection1.FillColor.Color2 = System.Drawing.Color.Gray
        GaugeSection1.FillColor.GradientFillType = DevComponents.Instrumentation.GradientFillType.LeftRight
        GaugeSection1.Name = "Section1"
        GaugeLinearScale1.Sections.AddRange(New DevComponents.Instrumentation.GaugeSection() {GaugeSection1})
        GaugeLinearScale1.Size = New System.Drawing.SizeF(0.8655462!, 0.8907563!)
        GaugeLinearScale1.Width = 0.2!
        Me.GaugeControl1.LinearScales.AddRange(New DevComponents.Instrumentation.GaugeLinearScale() {GaugeLinearScale1})
        Me.GaugeControl1.Location = New System.Drawing.Point(18, 115)
        Me.GaugeControl1.Name = "GaugeControl1"
        Me.GaugeControl1.Size = New System.Drawing.Size(282, 107)
        Me.GaugeControl1.TabIndex = 6
        Me.GaugeControl1.Text = "GaugeControl1"
        '
        'SwitchButton4
        '
        '
        '
        '
        Me.SwitchButton4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SwitchButton4.BorderColor = System.Drawing.Color.Black
        Me.SwitchButton4.Location = New System.Drawing.Point(15, 31)
        Me.SwitchButton4.Name = "SwitchButton4"
        Me.SwitchButton4.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SwitchButton4.OffTextColor = System.Drawing.Color.Red
        Me.SwitchButton4.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SwitchButton4.OnTextColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SwitchButton4.Size = New System.Drawing.Size(92, 27)
        Me.SwitchButton4.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.SwitchButton4.SwitchBackColor = System.Drawing.SystemColors.ButtonShadow
        Me.SwitchButton4.SwitchBorderColor = System.Drawing.Color.Black
        Me.SwitchButton4.TabIndex = 7
        Me.SwitchButton4.ValueFalse = "0"
        Me.SwitchButton4.ValueTrue = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "STATO"
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX2.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.ButtonX2.Location = New System.Drawing.Point(221, 315)
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX2.Size = New System.Drawing.Size(111, 47)
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX2.TabIndex = 26
        Me.ButtonX2.Text = "   Home"
        Me.ButtonX2.TextColor = System.Drawing.Color.White
        '
        'LabelX16
        '
        Me.LabelX16.AutoSize = True
        Me.LabelX16.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.ForeColor = System.Drawing.Color.White
        Me.LabelX16.Location = New System.Drawing.Point(11, 347)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(71, 15)
        Me.LabelX16.TabIndex = 80
        Me.LabelX16.Text = "Nodo Modbus"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(242, 101)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(68, 59)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.ClimaPDC.My.Resources.Resources.MIXNOSEL
        Me.PictureBox2.Location = New System.Drawing.Point(133, 103)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(56, 56)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 100)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(76, 59)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'ComManuali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(346, 371)
        Me.Controls.Add(Me.LabelX16)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonX2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.SwitchButton4)
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComManuali"
        Me.Text = "ClimaPdcTool - Programmazione"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SwitchButton4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SwitchButton5 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GaugeControl1 As DevComponents.Instrumentation.GaugeControl
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
End Class
