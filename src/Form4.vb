''' <summary>
''' Shows the application's folder path in Label2 on load, copies that text to the clipboard when
''' Button1 is clicked, and closes when Button2 is clicked.
''' </summary>
Public Class Form4
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Clipboard.Clear()
        Clipboard.SetText(Label2.Text)
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label2.Text = My.Application.Info.DirectoryPath

    End Sub
End Class
