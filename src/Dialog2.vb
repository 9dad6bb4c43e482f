Imports System.Windows.Forms
Public Class Dialog2
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim Lado() As ComboBox = {ComboBox1, ComboBox2, ComboBox3, ComboBox4}
        ' LabelJ and LabelJAPI read HOrd: 1 writes the J labels on the left, 4 on the right and
        ' any other code centres them.
        For I As Integer = 1 To NH
            HOrd(I) = Choose(Lado(I - 1).SelectedIndex + 1, 1, 2, 4)
        Next
        ' OrdH keeps these codes while the flag is set; opening a file clears it.
        LabelJForced = True

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' HOrd is left as it was.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Nome() As Label = {Label1, Label2, Label3, Label4}
        Dim Lado() As ComboBox = {ComboBox1, ComboBox2, ComboBox3, ComboBox4}
        ' One row for each hydrogen in use, preset from where its labels are now.
        For I As Integer = 1 To 4
            Nome(I - 1).Text = NameH(I)
            Nome(I - 1).Visible = I <= NH
            Lado(I - 1).Visible = I <= NH
            If HOrd(I) = 1 Then
                Lado(I - 1).SelectedIndex = 0
            ElseIf HOrd(I) = 4 Then
                Lado(I - 1).SelectedIndex = 2
            Else
                Lado(I - 1).SelectedIndex = 1
            End If
        Next
    End Sub
End Class
