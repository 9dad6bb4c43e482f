Imports CalmeVio

<Collection("Forms")>
Public Class DialogTests
    Private ReadOnly Property F As Form1
        Get
            Return CalmeVio.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>True when J label text (black) is drawn in the strip right of x, at the first J row.</summary>
    Private Function TextRightOf(ByVal X As Integer) As Boolean
        For Px As Integer = X + 3 To X + 60
            For Py As Integer = 46 To 58
                If Pic1.GetPixel(Px, Py).ToArgb() = Color.Black.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub Dialog2_OK_MovesTheJLabelUntilAFileIsOpened()
        UI.Run(Sub()
                   TypeSystem({"1000", "7"}, {"1010", "7"})
                   Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "calmevio-dialog2.txt")
                   UI.FileOk(F.SaveFileDialog1, Path)
                   ' H1 has the lower shift, so its J label starts right of its right branch (x 606).
                   Assert.Equal(4S, HOrd(1))
                   Assert.True(TextRightOf(606))
                   UI.Replies.Enqueue(Sub(D)
                                          Dim Dialog = CType(D, Dialog2)
                                          Assert.Equal(2, Dialog.ComboBox1.SelectedIndex)
                                          Assert.False(Dialog.ComboBox3.Visible)
                                          Dialog.ComboBox1.SelectedIndex = 0
                                          Dialog.OK_Button.PerformClick()
                                      End Sub)
                   F.ChangeThePositionOfJLabelsToolStripMenuItem.PerformClick()
                   Assert.Equal(New String() {"Change the position of J labels"}, UI.Captions.ToArray())
                   Assert.Equal(1S, HOrd(1))
                   Assert.False(TextRightOf(606))
                   ' Go keeps the forced placement; a file load gives the automatic one back.
                   F.ButtonGo.PerformClick()
                   Assert.Equal(1S, HOrd(1))
                   UI.FileOk(F.OpenFileDialog1, Path)
                   Assert.False(LabelJForced)
                   Assert.Equal(4S, HOrd(1))
                   Assert.True(TextRightOf(606))
               End Sub)
    End Sub

    <Fact>
    Public Sub Dialog3_Cancel_StopsForm1sOpenWithNothingLoaded()
        UI.Run(Sub()
                   ExpEspLido = False
                   UI.Replies.Enqueue(Sub(D) CType(D, Dialog3).Cancel_Button.PerformClick())
                   F.OpenExperimentalSpectrumToolStripMenuItem.PerformClick()
                   ' Only Dialog3 was shown: no file dialog, no spectrum.
                   Assert.Equal(New String() {"Open Experimental Spectrum"}, UI.Captions.ToArray())
                   Assert.False(NotOpen)
                   Assert.False(ExpEspLido)
                   Assert.False(F.Panel7.Visible)
                   CalmeVio.My.MyProject.Forms.Form2.Hide()
               End Sub)
    End Sub
End Class
