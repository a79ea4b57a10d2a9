<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CommonImpementation

    Private Sub InitializeComponent()
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(608, 518)
        Me.Name = "CommonImpementation"
    End Sub

End Class
