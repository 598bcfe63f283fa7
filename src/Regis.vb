''' <summary>
''' Registration dialog: a note on registration. It opens at the main window's size step f.
''' </summary>
Public Class Regis

    Public Sub New(ByVal f As Single)
        InitializeComponent()
        About.ScaleDialog(Me, f)
    End Sub
End Class
