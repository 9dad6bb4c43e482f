Imports CalmeVio

''' <summary>
''' Tests in one xUnit collection never run in parallel, which matters here because every test
''' drives the same default form instances and module variables.
''' </summary>
<Collection("Forms")>
Public Class Form1Tests
    ''' <summary>
    ''' My.Forms keeps handing back the same default Form1, so state and drawings carry over from
    ''' one test to the next.
    ''' </summary>
    Private ReadOnly Property F As Form1
        Get
            Return CalmeVio.My.MyProject.Forms.Form1
        End Get
    End Property

    <Fact>
    Public Sub Start_DrawsTheOpeningExample()
        UI.Run(Sub()
                   ' The lines of H7: 2^6 sign choices, those that land on the same shift merged.
                   Dim Shifts As New HashSet(Of Single)
                   ' The couplings are in descending order, and K = 0 reads the highest bit of
                   ' Signs, so each of the 64 masks picks plus or minus half of every J.
                   Dim Js() As Single = {5, 3.1, 2.9, 2.8, 0.7, 0.5}
                   For Signs As Integer = 0 To 63
                       Dim S As Single = 1869.25
                       For K As Integer = 0 To 5
                           ' With Signs = 0 every half-J is subtracted: the Js sum to 15, so
                           ' 1869.25 − 7.5 = 1861.75, the lowest line; 63 gives 1876.75.
                           S = S + If((Signs >> (5 - K) And 1) = 1, Js(K) / 2, -Js(K) / 2)
                       Next
                       ' Sums that come out as the same Single count once, which is the merged
                       ' line count expected below.
                       Shifts.Add(S)
                   Next
                   ' Slot 0 of the line and peak arrays is unused, hence Length − 1 and Skip(1).
                   ' The line intensities must total 1 to four places.
                   Assert.Equal(Shifts.Count, StartLines.Length - 1)
                   Assert.Equal(1.0, StartLines.Skip(1).Sum(Function(L) L.Intens), 4)
                   ' The lines span ±7.5 Hz, so every envelope maximum must lie within 8 Hz of the
                   ' centre.
                   Assert.InRange(StartPeaks.Length - 1, 3, 20)
                   For Each P In StartPeaks.Skip(1)
                       Assert.InRange(P.Freq, 1869.25 - 8, 1869.25 + 8)
                   Next
                   ' The envelope is drawn in red at its tallest maximum, with MultV 200 at start.
                   Dim Tallest = StartPeaks.Skip(1).OrderBy(Function(P) -P.Y).First()
                   ' The peak's pixel is rebuilt from the plot centre, 500 and Hpos, and from a
                   ' 20-pixel bottom margin less MultV 200 times the peak height.
                   Dim X As Integer = (F.PictureBox1.Width + 1) \ 2 + 500 - Tallest.Hpos + 1
                   Dim Y As Integer = F.PictureBox1.Height - 20 - CInt(200 * Tallest.Y)
                   ' Five rows around Y allow for rounding; one of them must be reddish (R above
                   ' 200, G and B below 160).
                   Assert.Contains(Enumerable.Range(-2, 5).Select(Function(D) StartPicture.GetPixel(X, Y + D)), Function(C) C.R > 200 AndAlso C.G < 160 AndAlso C.B < 160)
                   ' Nothing red left of the caption's underline, below the caption.
                   For Px As Integer = 0 To 25
                       For Py As Integer = 26 To 50
                           Assert.NotEqual(Color.Red.ToArgb(), StartPicture.GetPixel(Px, Py).ToArgb())
                       Next
                   Next
                   ' StartCaptions must be empty: no dialog was recorded while the opening picture
                   ' was drawn.
                   Assert.Empty(StartCaptions)
               End Sub)
    End Sub

    <Fact>
    Public Sub TypedSystem_GivesTwoDoubletsThroughGo()
        UI.Run(Sub()
                   ' Two protons 10 Hz apart, coupled to each other by 7 Hz, each split ±3.5 Hz,
                   ' giving 996.5 and 1003.5 for H1 and 1006.5 and 1013.5 for H2.
                   TypeSystem({"1000", "7"}, {"1010", "7"})
                   Assert.Equal(2S, NH)
                   Assert.Equal(4S, NLinTot)
                   Assert.Equal(New Single() {996.5, 1003.5, 1006.5, 1013.5}, Enumerable.Range(1, 4).Select(Function(I) LGeral(I).ChemShift).ToArray())
                   Assert.Equal(4S, Nmax)
                   ' 1005 lies midway between the two shifts, and also between the outer lines,
                   ' (996.5 + 1013.5) / 2.
                   Assert.Equal(1005, PicCenterHz)
                   Assert.Empty(UI.Captions)
               End Sub)
    End Sub

    <Fact>
    Public Sub CoincidentLines_MergeIntoATriplet()
        UI.Run(Sub()
                   ' Two 7 Hz couplings give 1000 ± 7 plus two lines at 1000 (+3.5 − 3.5); those
                   ' two merge into one of double weight, a 1:2:1 pattern of 0.25, 0.5, 0.25.
                   TypeSystem({"1000", "7", "7"})
                   Assert.Equal(3S, NLinTot)
                   Assert.Equal(New Single() {993, 1000, 1007}, Enumerable.Range(1, 3).Select(Function(I) LGeral(I).ChemShift).ToArray())
                   Assert.Equal(New Single() {0.25, 0.5, 0.25}, Enumerable.Range(1, 3).Select(Function(I) LGeral(I).Intens).ToArray())
                   ' Two singlets at the same shift, the highest lines of the list, make one line.
                   TypeSystem({"1000"}, {"1000"})
                   ' Each proton's lines add up to 1, as in the triplet, so two singlets at 1000
                   ' Hz merge into one line of intensity 2.
                   Assert.Equal(1S, NLinTot)
                   Assert.Equal(2.0F, LGeral(1).Intens)
               End Sub)
    End Sub

    <Fact>
    Public Sub Sliders_RedrawAtTheScaleTheyName()
        UI.Run(Sub()
                   TypeSystem({"1000", "7"}, {"1010", "7"})
                   ' Gap is the pixel distance between the first two simulated peaks at the
                   ' current horizontal scale.
                   Dim Gap As Integer = PeakSim(2).Hpos - PeakSim(1).Hpos
                   F.TrackBar1.Value = 20
                   ' A TrackBar's Scroll event comes only from user moves, not from setting Value,
                   ' so Fire calls the protected OnScroll by name.
                   Fire(F.TrackBar1, "OnScroll", EventArgs.Empty)
                   Assert.Equal(20, MultH)
                   ' At MultH 20 the gap doubles, so pixel distances grow in proportion to a scale
                   ' that was 10 before.
                   Assert.Equal(2 * Gap, PeakSim(2).Hpos - PeakSim(1).Hpos)
                   F.TrackBar2.Value = 400
                   Fire(F.TrackBar2, "OnScroll", EventArgs.Empty)
                   Assert.Equal(400, MultV)
                   F.TrackBar3.Value = 30
                   Fire(F.TrackBar3, "OnScroll", EventArgs.Empty)
                   ' 30 on TrackBar3 gives a ratio of 0.7 and a "70 %" label; 50, set at the end,
                   ' would give 0.5 by the same rule.
                   Assert.Equal(0.7, GauLorRatio, 6)
                   Assert.Equal("70 %", F.Label5.Text)
                   F.TrackBar4.Value = 15
                   Fire(F.TrackBar4, "OnScroll", EventArgs.Empty)
                   ' TrackBar4 counts in tenths, so 15 gives Lmeio 1.5. TrackBar5 counts in tens,
                   ' so 4 gives Altura 40.
                   Assert.Equal(1.5, Lmeio, 6)
                   F.TrackBar5.Value = 4
                   Fire(F.TrackBar5, "OnScroll", EventArgs.Empty)
                   Assert.Equal(40S, Altura)
                   ' The sliders are set back and fired so that the shared form does not pass this
                   ' test's scales on to later tests.
                   F.TrackBar1.Value = 10
                   F.TrackBar5.Value = 24
                   F.TrackBar3.Value = 50
                   F.TrackBar4.Value = 10
                   Fire(F.TrackBar4, "OnScroll", EventArgs.Empty)
                   Fire(F.TrackBar3, "OnScroll", EventArgs.Empty)
                   Fire(F.TrackBar1, "OnScroll", EventArgs.Empty)
                   Fire(F.TrackBar5, "OnScroll", EventArgs.Empty)
               End Sub)
    End Sub

    <Fact>
    Public Sub HistogramToggle_RemovesTheLineBars()
        UI.Run(Sub()
                   TypeSystem({"1000"})
                   ' A single line at 1000 Hz is drawn at the middle column, and 30 pixels above
                   ' the bottom it crosses its black bar.
                   Dim X As Integer = (F.PictureBox1.Width + 1) \ 2
                   Dim Y As Integer = F.PictureBox1.Height - 30
                   Assert.Equal(Color.Black.ToArgb(), Pic1.GetPixel(X, Y).ToArgb())
                   ' Each click toggles Checked. The bar pixel must change and then come back,
                   ' which also leaves the menu checked for later tests.
                   F.HistogramToolStripMenuItem.PerformClick()
                   Assert.False(F.HistogramToolStripMenuItem.Checked)
                   Assert.NotEqual(Color.Black.ToArgb(), Pic1.GetPixel(X, Y).ToArgb())
                   F.HistogramToolStripMenuItem.PerformClick()
                   Assert.Equal(Color.Black.ToArgb(), Pic1.GetPixel(X, Y).ToArgb())
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveThenOpen_RoundTripsTheSystem()
        UI.Run(Sub()
                   TypeSystem({"1000", "7"}, {"1010", "7"})
                   ' A renamed proton checks that names are saved along with shifts and couplings.
                   NameH(2) = "Hb"
                   Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "calmevio-system.txt")
                   ' UI.FileOk answers the save dialog with Path and OK.
                   UI.FileOk(F.SaveFileDialog1, Path)
                   ' The system is then cut to one proton and redrawn, so the checks below pass
                   ' only if the open restores it.
                   Enter(F.TextBox1, "1")
                   F.ButtonGo.PerformClick()
                   UI.FileOk(F.OpenFileDialog1, Path)
                   Assert.Equal(2S, NH)
                   Assert.Equal(New Single() {1000, 1010}, {ChemShiftH(1), ChemShiftH(2)})
                   ' J(i, 1) is the first coupling typed for proton i.
                   Assert.Equal(New Single() {7, 7}, {Module1.J(1, 1), Module1.J(2, 1)})
                   Assert.Equal("Hb", NameH(2))
                   Assert.Equal(4S, NLinTot)
                   Assert.Empty(UI.Captions)
                   ' A file whose lines have no "#" tag ends in the load's error message.
                   IO.File.WriteAllLines(Path, {"Title", "1 #NH", "1000"})
                   UI.FileOk(F.OpenFileDialog1, Path)
                   ' Exactly one caption is recorded, so the failed load showed only its "Ops!!"
                   ' box.
                   Assert.Equal(New String() {"Ops!!"}, UI.Captions.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Counts_AreClampedToTheBoxesThereAre()
        UI.Run(Sub()
                   ' Seven is more than the four proton boxes, so both NH and the text box become
                   ' 4; 0 is raised to 1.
                   Enter(F.TextBox1, "7")
                   Assert.Equal(4S, NH)
                   Assert.Equal("4", F.TextBox1.Text)
                   Enter(F.TextBox1, "0")
                   Assert.Equal(1S, NH)
                   Enter(F.TextBox2_1, "1000")
                   ' Twelve couplings are cut to ten, the number of J boxes per proton, and the
                   ' tenth box is shown.
                   Enter(F.TextBox3_1, "12")
                   Assert.Equal(10S, NJ(1))
                   Assert.Equal("10", F.TextBox3_1.Text)
                   Assert.True(F.TextBoxJ1_10.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub InvalidText_ShowsTheMessageAndKeepsTheValue()
        UI.Run(Sub()
                   TypeSystem({"1000", "7"}, {"1010", "7"})
                   ' Each bad entry (a letter in a shift, a negative J, a non-numeric count) shows
                   ' one "Error!" box and keeps the previous value.
                   Enter(F.TextBox2_1, "10a0")
                   Assert.Equal(1000.0F, ChemShiftH(1))
                   Enter(F.TextBoxJ1_1, "-7")
                   Assert.Equal(7.0F, Module1.J(1, 1))
                   Enter(F.TextBox3_1, "x")
                   Assert.Equal(1S, NJ(1))
                   Assert.Equal(New String() {"Error!", "Error!", "Error!"}, UI.Captions.ToArray())
               End Sub)
    End Sub
End Class
