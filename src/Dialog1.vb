' Edits four shared name entries, NameH(1) through NameH(4): loading copies them into four text
' boxes, and only OK writes the boxes back, so Cancel leaves them unchanged.
Imports System.Windows.Forms
Public Class Dialog1
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        NameH(1) = TextBox1.Text
        NameH(2) = TextBox2.Text
        NameH(3) = TextBox3.Text
        NameH(4) = TextBox4.Text

        ' A caller using ShowDialog gets OK here and can tell that NameH was updated.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = NameH(1)
        TextBox2.Text = NameH(2)
        TextBox3.Text = NameH(3)
        TextBox4.Text = NameH(4)
        ' Puts the cursor in the first box so typing starts there.
        TextBox1.Select()
        TextBox1.Focus()
    End Sub
End Class
