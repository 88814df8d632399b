<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SceltaTemperatura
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GaugeText2 As DevComponents.Instrumentation.GaugeText = New DevComponents.Instrumentation.GaugeText()
        Dim GaugeLinearScale1 As DevComponents.Instrumentation.GaugeLinearScale = New DevComponents.Instrumentation.GaugeLinearScale()
        Dim GaugePointer1 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Dim GaugePointer2 As DevComponents.Instrumentation.GaugePointer = New DevComponents.Instrumentation.GaugePointer()
        Me.GaugeControl1 = New DevComponents.Instrumentation.GaugeControl()
        Me.entra = New DevComponents.DotNetBar.ButtonX()
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GaugeControl1
        '
        GaugeText2.Location = New System.Drawing.PointF(0.5!, 0.85!)
        GaugeText2.Name = "Text2"
        GaugeText2.Size = New System.Drawing.SizeF(0.9!, 0.2!)
        Me.GaugeControl1.GaugeItems.AddRange(New DevComponents.Instrumentation.GaugeItem() {GaugeText2})
        GaugeLinearScale1.Location = New System.Drawing.PointF(0.5!, 0.45!)
        GaugeLinearScale1.MaxValue = 25.0R
        GaugeLinearScale1.Name = "Scale1"
        GaugePointer1.Name = "Bar"
        GaugePointer1.FillColor.Color1 = System.Drawing.Color.SteelBlue
        GaugePointer2.AllowUserChange = True
        GaugePointer2.BarStyle = DevComponents.Instrumentation.BarPointerStyle.Marker
        GaugePointer2.FillColor.Color1 = System.Drawing.Color.Red
        GaugePointer2.Name = "Marker"
        GaugePointer2.SnapInterval = 1.0R
        GaugeLinearScale1.Pointers.AddRange(New DevComponents.Instrumentation.GaugePointer() {GaugePointer1, GaugePointer2})
        Me.GaugeControl1.LinearScales.AddRange(New DevComponents.Instrumentation.GaugeLinearScale() {GaugeLinearScale1})
        Me.GaugeControl1.Location = New System.Drawing.Point(12, 12)
        Me.GaugeControl1.Name = "GaugeControl1"
        Me.GaugeControl1.Size = New System.Drawing.Size(360, 120)
        Me.GaugeControl1.TabIndex = 0
        '
        'entra
        '
        Me.entra.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.entra.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.entra.Location = New System.Drawing.Point(129, 140)
        Me.entra.Name = "entra"
        Me.entra.Size = New System.Drawing.Size(126, 53)
        Me.entra.TabIndex = 1
        Me.entra.Text = "CONFERMA"
        Me.entra.TextColor = System.Drawing.Color.White
        '
        'SceltaTemperatura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(12, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(384, 205)
        Me.Controls.Add(Me.GaugeControl1)
        Me.Controls.Add(Me.entra)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SceltaTemperatura"
        Me.Text = "ClimaPdcTool - valore"
        CType(Me.GaugeControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GaugeControl1 As DevComponents.Instrumentation.GaugeControl
    Friend WithEvents entra As DevComponents.DotNetBar.ButtonX
End Class
