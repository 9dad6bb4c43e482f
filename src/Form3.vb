''' <summary>
''' Small form that, when clicked, sets ToFora and runs Form2's Button4 handler; when the pointer
''' leaves without a click, it gives focus back to Form2's PictureBox1 and updates that control's
''' tooltip.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Set to True only by a click and cleared on load and on activation; while it is True,
    ''' MouseLeave leaves focus where it is.
    ''' </summary>
    Dim ToFora As Boolean

    Private Sub Form3_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ToFora = False

    End Sub

    Private Sub Form3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ToFora = True
        Form2.Button4_Click(Form2.Button4, New System.EventArgs())
    End Sub

    Private Sub Form3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip1.SetToolTip(Me, "Click here to expand")
        ToFora = False


    End Sub

    Private Sub Form3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        Me.Focus()

    End Sub

    Private Sub Form3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave

        If ToFora = True Then

        Else
            Form2.ToolTip1.SetToolTip(Form2.PictureBox1, "Click right mouse button here to cancel selection!")

            Form2.PictureBox1.Focus()

        End If

    End Sub

End Class
