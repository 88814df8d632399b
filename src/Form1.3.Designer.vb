Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
