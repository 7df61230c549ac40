''' <summary>
''' Opens the page that FormMain's LinkLabel1 names.
''' </summary>
Public Class FormWeb

    Private Sub FormWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If English Then
            Me.Text = "New Information"
        End If
        WebBrowser1.Navigate(FormMain.LinkLabel1.Text)
    End Sub
End Class
