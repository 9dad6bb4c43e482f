Imports System.Windows.Forms
Public Class RefDialog
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Automatic puts the tallest peak near the TMS position at 0 ppm; otherwise the chosen
        ' signal is picked on the spectrum with the mouse.
        AutoAdjust = RadioButton1.Checked
        If Not AutoAdjust Then
            Reference = RefList(ListBox1.SelectedIndex + 1)
            RefValue = Val(TextBox1.Text)
        End If
        NoAdjust = False

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' The axis is left as it was.
        NoAdjust = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub RefDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Nomes() As String = {"TMS", "CHCl3", "C6HD5", "CHD2OD", "DMSO-d5", "HDO", "Acetone-d5", "CHDCl2", "CHD2CN"}
        Dim Valores() As Single = {0, 7.26, 7.16, 3.31, 2.5, 4.79, 2.05, 5.32, 1.94}
        ' The lists are 1-based, as the other module arrays.
        NRefs = Nomes.Length
        ListBox1.Items.Clear()
        For I As Integer = 1 To NRefs
            RefList(I) = Nomes(I - 1)
            RefValList(I) = Valores(I - 1)
            RefValListStr(I) = RefValList(I).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
            ListBox1.Items.Add(RefList(I) & " (" & RefValListStr(I) & " ppm)")
        Next
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' The value stays editable, for a solvent signal at another position.
        TextBox1.Text = RefValListStr(ListBox1.SelectedIndex + 1)
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        RadioButton2.Checked = True
    End Sub
End Class
