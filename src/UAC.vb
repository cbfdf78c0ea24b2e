''' <summary>
''' Dialog with three actions: Button2 ends the whole application with End, Button1 closes only this
''' form, and the link label opens a web page in the default browser.
''' </summary>
Public Class UAC

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://blog.example/index.php/2013/08/renforcer-controle-de-compte-utilisateur/")

    End Sub
End Class
