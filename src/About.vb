''' <summary>
''' About dialog: the program's name, its version and copyright, and links to mail and the home
''' page. It opens at the main window's size step f.
''' </summary>
Public Class About

    Private mail, hp As String

    Public Sub New(ByVal version As String, ByVal copyright As String, ByVal mail As String, _
ByVal hp As String, ByVal f As Single)
        InitializeComponent()
        Me.mail = mail
        Me.hp = hp
        Label2.Text = "Version " & version
        Label3.Text = copyright
        LinkLabel1.Text = mail.Replace("mailto:", "")
        LinkLabel2.Text = hp
        ScaleDialog(Me, f)
    End Sub

    ''' <summary>
    ''' Scales a dialog and each control's font by f, as Form1.mainScale and ScaleUI do. Regis uses
    ''' it too.
    ''' </summary>
    Friend Shared Sub ScaleDialog(ByVal dialog As Form, ByVal f As Single)
        dialog.Scale(New SizeF(f, f))
        Dim c As Control
        For Each c In dialog.Controls
            c.Font = New Font(c.Font.Name, f * c.Font.Size, c.Font.Style)
        Next
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(mail)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start(hp)
    End Sub
End Class
