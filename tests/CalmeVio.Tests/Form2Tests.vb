Imports CalmeVio

<Collection("Forms")>
Public Class Form2Tests
    Private ReadOnly Property F2 As Form2
        Get
            Return CalmeVio.My.MyProject.Forms.Form2
        End Get
    End Property

    <Fact>
    Public Sub Open_ReadsAxisAndPointsInEitherByteOrder()
        UI.Run(Sub()
                   ' Both byte orders are opened through the same shared Form2, so the second open
                   ' must also replace everything the first one left.
                   For Each Big As Boolean In {False, True}
                       OpenInForm2(Bruker.Make(Bruker.Folder("order"), Big))
                       ' Label13 reports the byte order from BYTORDP in procs. Label10 expects
                       ' "sample", the directory above experiment folder 1.
                       Assert.Equal(If(Big, "Big endian", "Little endian"), F2.Label13.Text)
                       Assert.Equal("sample", F2.Label10.Text)
                       Assert.Equal(Bruker.Points, NPont)
                       ' Points come back exactly as written. The axis must match Bruker.Hz at
                       ' both ends: O1 + SWh/2 = 3600 Hz at point 1 down to −400 Hz at point 2048.
                       Assert.Equal(Enumerable.Range(1, Bruker.Points).Select(AddressOf Bruker.Intensity).ToArray(), Ygraf.Skip(1).ToArray())
                       Assert.Equal(Bruker.Hz(1), XnmrHz(1), 6)
                       Assert.Equal(Bruker.Hz(Bruker.Points), XnmrHz(Bruker.Points), 6)
                       ' Sending to the simulator is enabled once a spectrum is loaded.
                       Assert.True(F2.ToolStripMenuItem1.Enabled)
                   Next
                   ' The ppm axis has its whole and tenth ticks, not a band of finer ones.
                   Dim Plot As Bitmap = CType(F2.PictureBox1.Image, Bitmap)
                   ' The axis row is the first blue pixel in column 5; the row below it carries
                   ' the tick marks.
                   Dim Axis As Integer = Enumerable.Range(0, Plot.Height).First(Function(Y) Plot.GetPixel(5, Y).ToArgb() = Color.Blue.ToArgb())
                   ' 4000 Hz at 400.13 MHz is about 10 ppm, so whole and tenth ticks give some
                   ' hundred black pixels: at least 10, yet under half the width.
                   Assert.InRange(Enumerable.Range(0, Plot.Width).Count(Function(X) Plot.GetPixel(X, Axis + 1).ToArgb() = Color.Black.ToArgb()), 10, Plot.Width \ 2)
                   ' Each open records two captions, Dialog3's and the file dialog's.
                   Assert.Equal(New String() {"Open Experimental Spectrum", "Open", "Open Experimental Spectrum", "Open"}, UI.Captions.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_WithAutoAdjust_PutsTheTmsPeakAtZero()
        UI.Run(Sub()
                   ' True checks Dialog3's automatic-adjust box.
                   OpenInForm2(Bruker.Make(Bruker.Folder("tms"), False), True)
                   ' Points 1700 to 1949 run from about 280 Hz down to about −206 Hz, so the
                   ' tallest one there is the 3 Hz singlet, near point 1842.
                   Dim Tms As Integer = Enumerable.Range(1700, 250).OrderBy(Function(I) -Bruker.Intensity(I)).First()
                   ' The whole axis is shifted by one offset, so spacing is kept and point 1 reads
                   ' Hz(1) − Hz(Tms).
                   Assert.Equal(0, XnmrHz(Tms), 6)
                   Assert.Equal(Bruker.Hz(1) - Bruker.Hz(Tms), XnmrHz(1), 6)
                   Assert.Equal("Reference: TMS (0.00 ppm)", F2.Label5.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Reference_PickedSignalMovesToItsPpm()
        UI.Run(Sub()
                   OpenInForm2(Bruker.Make(Bruker.Folder("ref"), False))
                   ' The doublet's right line (796.5 Hz) is taken for CHD2CN, 1.94 ppm.
                   Dim Peak As Integer = Enumerable.Range(1400, 200).OrderBy(Function(I) Math.Abs(Bruker.Hz(I) - 796.5)).First()
                   UI.Replies.Enqueue(Sub(D)
                                          Dim Dialog = CType(D, RefDialog)
                                          ' Index 8 selects CHD2CN, which the dialog reads as
                                          ' RefList(9).
                                          Dialog.ListBox1.SelectedIndex = 8
                                          Dialog.RadioButton2.Checked = True
                                          Dialog.OK_Button.PerformClick()
                                      End Sub)
                   ' The second reply answers the next dialog, captioned "Find Reference", with
                   ' OK.
                   UI.Replies.Enqueue(Sub(D) D.DialogResult = DialogResult.OK)
                   F2.ReferenceToolStripMenuItem.PerformClick()
                   Assert.Equal("CHD2CN", Reference)
                   Assert.Equal(1.94F, RefValue)
                   ' Move the mouse over the peak, then click the marker line.
                   Dim Width As Integer = F2.PictureBox1.ClientRectangle.Width
                   ' The view holds RefWidth points from HScrollBar1.Value + 1 across the plot.
                   Dim X As Integer = CInt((Peak - F2.HScrollBar1.Value - 1) * Width / RefWidth)
                   Dim Px As Integer
                   ' Rounding can put the peak a pixel or two off X, so five columns are tried
                   ' until the cursor becomes a hand, the sign of a peak under the pointer.
                   For Px = X - 2 To X + 2
                       Fire(F2.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, Px, 100, 0))
                       If F2.PictureBox1.Cursor Is Cursors.Hand Then Exit For
                   Next
                   Assert.Same(Cursors.Hand, F2.PictureBox1.Cursor)
                   ' Over a peak the wider marker covers the pointer, so it takes the click.
                   Dim Pointer As Point = F2.Panel1.PointToClient(F2.PictureBox1.PointToScreen(New Point(Px, 100)))
                   Assert.Same(F2.Label11, F2.Panel1.GetChildAtPoint(Pointer, GetChildAtPointSkip.Invisible))
                   ' The marker label takes the click, and the picked point moves to 1.94 × 400.13
                   ' ≈ 776.25 Hz, checked to 3 places.
                   Fire(F2.Label11, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                   Assert.Equal(1.94 * Bruker.SFO1, XnmrHz(Peak), 3)
                   Assert.Equal("Reference: CHD2CN (1.94 ppm)", F2.Label5.Text)
                   Assert.Equal(New String() {"Open Experimental Spectrum", "Open", "Reference", "Find Reference"}, UI.Captions.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub Reference_WindowStartingAtPointZero_LeavesTheViewAlone()
        UI.Run(Sub()
                   ' 0 ppm is looked for at point 1842, so 8.407 ppm lands on point 120, half the
                   ' 240-point window from the start.
                   OpenInForm2(Bruker.Make(Bruker.Folder("edge"), False))
                   UI.Replies.Enqueue(Sub(D)
                                          Dim Dialog = CType(D, RefDialog)
                                          Dialog.RadioButton2.Checked = True
                                          ' 8.407 × 400.13 ≈ 3364 Hz, about 1721.5 points of 1.954
                                          ' Hz before point 1842.
                                          Dialog.TextBox1.Text = "8.407"
                                          Dialog.OK_Button.PerformClick()
                                      End Sub)
                   F2.ReferenceToolStripMenuItem.PerformClick()
                   ' The window centred on point 120 already starts at the first point, so the
                   ' view is not scrolled and the bar stays disabled.
                   Assert.False(F2.HScrollBar1.Enabled)
                   Assert.Equal(New String() {"Open Experimental Spectrum", "Open", "Reference", "Find Reference"}, UI.Captions.ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub SendToSimulator_LaysTheSpectrumOverForm1()
        UI.Run(Sub()
                   Dim F = CalmeVio.My.MyProject.Forms.Form1
                   ' A doublet at 800 Hz matches the doublet in the test spectrum.
                   TypeSystem({"800", "7"})
                   OpenInForm2(Bruker.Make(Bruker.Folder("send"), False))
                   ' ToolStripMenuItem1 hides Form2 and hands its axis and points to Form1 as Xexp
                   ' and Yexp.
                   F2.ToolStripMenuItem1.PerformClick()
                   Assert.False(F2.Visible)
                   Assert.True(ExpEspLido)
                   Assert.True(F.Panel7.Visible)
                   ' The experimental spectrum's vertical slider starts at the simulated
                   ' spectrum's value.
                   Assert.Equal(F.TrackBar2.Value, F.TrackBar6.Value)
                   Assert.Equal(XnmrHz.Skip(1).ToArray(), Xexp.Skip(1).ToArray())
                   Assert.Equal(Ygraf.Skip(1).ToArray(), Yexp.Skip(1).ToArray())
                   ' The two lines of the doublet are the labelled maxima in Form1's window.
                   Dim Maxima = Enumerable.Range(1, NMaxExpLoc).Select(Function(I) Xexp(maxexpNum(I))).OrderBy(Function(V) V).ToArray()
                   Assert.Equal(2, Maxima.Length)
                   Assert.Equal(796.5, Maxima(0), 0)
                   Assert.Equal(803.5, Maxima(1), 0)
                   ' The menu toggles ShowExpSpec; the second click turns the overlay back on for
                   ' later tests.
                   F.ExperimentalSpectrumToolStripMenuItem.PerformClick()
                   Assert.False(ShowExpSpec)
                   F.ExperimentalSpectrumToolStripMenuItem.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub SavePoints_WritesOneIntensityALine()
        UI.Run(Sub()
                   ' The file is big endian here, so the saved text must hold the decoded values,
                   ' not the raw bytes.
                   OpenInForm2(Bruker.Make(Bruker.Folder("save"), True))
                   Dim Path As String = IO.Path.Combine(Bruker.Folder("save"), "points.txt")
                   UI.FileOk(F2.SaveFileDialog1, Path)
                   ' One line per point, in order: the Int32 intensity as CStr gives it, 2048
                   ' lines in all.
                   Assert.Equal(Enumerable.Range(1, Bruker.Points).Select(Function(I) CStr(Bruker.Intensity(I))).ToArray(), IO.File.ReadAllLines(Path))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenExampleWithFormula_LoadsTheSystemPictureAndSpectrum()
        UI.Run(Sub()
                   Dim F = CalmeVio.My.MyProject.Forms.Form1
                   Dim Dir As String = Bruker.Folder("example")
                   ' Flat puts acqus, procs and 1r directly in Dir, beside the system file and
                   ' Formula.emf.
                   Bruker.Make(Dir, False, Flat:=True)
                   ' The formula picture is copied from the Examples folder next to the
                   ' application.
                   IO.File.Copy(IO.Path.Combine(My.Application.Info.DirectoryPath, "Examples", "1a_15-Deoxygoyazensolide (Example 1a)", "Formula.emf"), IO.Path.Combine(Dir, "Formula.emf"))
                   TypeSystem({"800", "7"})
                   ' The saved system is an 800 Hz doublet. A 1000 Hz one is typed and the picture
                   ' cleared, so the checks pass only if the open restores both.
                   UI.FileOk(F.SaveFileDialog1, IO.Path.Combine(Dir, "example.txt"))
                   TypeSystem({"1000", "7"})
                   F.PictureBox8.Image = Nothing
                   ExpEspLido = False
                   ' The menu item arms the full open; its file dialog's OK then runs FileOk.
                   UI.Replies.Enqueue(Sub(D) D.DialogResult = DialogResult.Cancel)
                   F.ToolStripMenuItem4.PerformClick()
                   UI.FileOk(F.OpenFileDialog1, IO.Path.Combine(Dir, "example.txt"))
                   Assert.Equal(800.0F, ChemShiftH(1))
                   Assert.NotNull(F.PictureBox8.Image)
                   Assert.True(F.PictureBox8.Visible)
                   ' The spectrum beside the system file was read, and it carries the same TMS
                   ' reference label as the automatic-adjust case.
                   Assert.True(ExpEspLido)
                   Assert.Equal("Reference: TMS (0.00 ppm)", F2.Label5.Text)
                   Assert.Equal(Bruker.Points, NPont)
                   ' OpenTutti must be cleared once the full open is done, and only one caption
                   ' may have been recorded.
                   Assert.False(OpenTutti)
                   Assert.Equal(1, UI.Captions.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ZoomAndExpand_NarrowTheWindow()
        UI.Run(Sub()
                   OpenInForm2(Bruker.Make(Bruker.Folder("zoom"), False))
                   ' With the whole spectrum shown there is nothing to scroll.
                   Assert.False(F2.HScrollBar1.Enabled)
                   ' Zoom In moves each end a tenth of the span in: points 206 to 1843.
                   F2.Command12.PerformClick()
                   Assert.True(F2.HScrollBar1.Enabled)
                   ' Value is the first shown point minus one, 205. Maximum is 2047 − 1638 = 409,
                   ' the last start that keeps a 1638-point window inside the data.
                   Assert.Equal(205, F2.HScrollBar1.Value)
                   Assert.Equal(Bruker.Points - 1 - (1843 - 206 + 1), F2.HScrollBar1.Maximum)
                   F2.Command13.PerformClick()
                   F2.Command3.PerformClick()
                   ' After Command3 the full view is back, so the scroll bar is disabled again.
                   Assert.False(F2.HScrollBar1.Enabled)
                   ' Drag over the plot, then click the overlay: Expand. Under seven points the full view stays.
                   Dim Width As Integer = F2.PictureBox1.ClientRectangle.Width
                   Fire(F2.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Width \ 4, 100, 0))
                   Fire(F2.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Width \ 4 + 2, 100, 0))
                   Fire(CalmeVio.My.MyProject.Forms.Form3, "OnClick", EventArgs.Empty)
                   Assert.Equal(0, F2.HScrollBar1.Value)
                   F2.Command3.PerformClick()
                   Fire(F2.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Width \ 4, 100, 0))
                   ' This drag spans a quarter of the width, some 500 points, enough for Expand;
                   ' Button4 is enabled while the selection waits.
                   Fire(F2.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, Width \ 2, 100, 0))
                   Assert.True(F2.Button4.Enabled)
                   ' Clicking Form3, the overlay, expands to the selection and hides it.
                   Fire(CalmeVio.My.MyProject.Forms.Form3, "OnClick", EventArgs.Empty)
                   Assert.False(CalmeVio.My.MyProject.Forms.Form3.Visible)
                   ' The new start is the point under the drag's first pixel, Width\4 / PerPixel +
                   ' 1, rounded, less one.
                   Dim PerPixel As Double = Width / (Bruker.Points - 1)
                   Assert.Equal(CInt((Width \ 4) / PerPixel + 1) - 1, F2.HScrollBar1.Value)
                   Assert.True(F2.HScrollBar1.Enabled)
                   ' A zoomed view wider than 32767 points scrolls.
                   Dim Big As String = Bruker.Make(Bruker.Folder("zoom"), False)
                   ' 1r is rewritten with 45000 points repeating the pattern, so one Zoom In still
                   ' shows about 36000 points.
                   IO.File.WriteAllBytes(Big, Enumerable.Range(0, 45000).SelectMany(Function(I) BitConverter.GetBytes(Bruker.Intensity(1 + I Mod Bruker.Points))).ToArray())
                   OpenInForm2(Big)
                   F2.Command12.PerformClick()
                   F2.HScrollBar1.Value = 100
                   Fire(F2.HScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 100))
                   ' Value 100 must survive the scroll handler unchanged.
                   Assert.Equal(100, F2.HScrollBar1.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub Readout_RightClickOnAPeakReachesThePlotAndCentresIt()
        UI.Run(Sub()
                   OpenInForm2(Bruker.Make(Bruker.Folder("centre"), False))
                   ' Three zooms show points 501 to 1548, so a window centred on the doublet fits.
                   For I As Integer = 1 To 3
                       F2.Command12.PerformClick()
                   Next
                   ' Button2 is pressed again at the end, so it toggles the readout that gives the
                   ' cross cursor.
                   F2.Button2.PerformClick()
                   Dim Width As Integer = F2.PictureBox1.ClientRectangle.Width
                   ' The first column whose mouse move gives a cross cursor is taken as the peak.
                   ' ReadPoint parses n from Label8's "Point # n".
                   Dim X As Integer = Enumerable.Range(0, Width).First(Function(Px)
                                                                           Fire(F2.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, Px, 100, 0))
                                                                           Return F2.PictureBox1.Cursor Is Cursors.Cross
                                                                       End Function)
                   Dim ReadPoint = Function() CInt(F2.Label8.Text.Substring("Point # ".Length))
                   Dim Peak As Integer = ReadPoint()
                   ' The marker line beside the pointer must leave the click to the plot.
                   Dim Pointer As Point = F2.Panel1.PointToClient(F2.PictureBox1.PointToScreen(New Point(X, 100)))
                   Assert.Same(F2.PictureBox1, F2.Panel1.GetChildAtPoint(Pointer, GetChildAtPointSkip.Invisible))
                   ' A right-click there centres the window on that point; moving to the middle
                   ' column then reads the point now shown there.
                   Fire(F2.PictureBox1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, X, 100, 0))
                   Fire(F2.PictureBox1, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, Width \ 2, 100, 0))
                   ' The middle pixel now reads the peak, give or take the one point a pixel rounds to.
                   Assert.InRange(ReadPoint(), Peak - 1, Peak + 1)
                   F2.Button2.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_RefusesOtherFilesNucleiAndAMissingAcqus()
        UI.Run(Sub()
                   Dim R As String = Bruker.Make(Bruker.Folder("refuse"), False)
                   ' Opening procs instead of 1r is refused and sets NotOpen, which is cleared by
                   ' hand before each further open.
                   OpenInForm2(IO.Path.Combine(IO.Path.GetDirectoryName(R), "procs"))
                   Assert.Equal("File type unsupported", UI.Captions.Last())
                   Assert.True(NotOpen)
                   NotOpen = False
                   ' A 13C nucleus in acqus is refused.
                   OpenInForm2(Bruker.Make(Bruker.Folder("refuse"), False, "<13C>"))
                   Assert.Equal("Only 1H NMR files!", UI.Captions.Last())
                   Assert.True(NotOpen)
                   NotOpen = False
                   ' Without acqus the open ends in "Error!", yet Label13 still shows the byte
                   ' order read from procs.
                   OpenInForm2(Bruker.Make(Bruker.Folder("refuse"), False, WithAcqus:=False))
                   Assert.Equal("Error!", UI.Captions.Last())
                   Assert.Equal("Little endian", F2.Label13.Text)
                   ' Cancel in the file dialog loads nothing, not even the file chosen before.
                   OpenInForm2(Bruker.Make(Bruker.Folder("refuse"), False), Choice:=DialogResult.Cancel)
                   ' The last caption is the file dialog's: Cancel ends the open there and sets
                   ' NotOpen.
                   Assert.Equal("Open", UI.Captions.Last())
                   Assert.True(NotOpen)
                   NotOpen = False
               End Sub)
    End Sub
End Class
