Imports System.Windows.Forms
Public Class Dialog3
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' 1 sends the spectrum straight to the simulator, 2 also shows the spectrum window, 3
        ' opens it in the spectrum window only.
        If RadioButton1.Checked Then
            OpenOpt = 1
        ElseIf RadioButton2.Checked Then
            OpenOpt = 2
        Else
            OpenOpt = 3
        End If
        AutoAdjust = CheckBox1.Checked
        RefWidth = NumericUpDown1.Value
        NotOpen = False

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Form1 tests NotOpen and Form2 the dialog result; both stop without loading.
        NotOpen = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
