Imports CalmeVio

''' <summary>The API drawing, Copy and Paste jobs, run through the user32/gdi32 stand-in.</summary>
<Collection("Forms")>
Public Class StandInTests
    Private ReadOnly Property F As Form1
        Get
            Return CalmeVio.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>Runs Job with the stand-in writing what window DCs draw to a log, and returns its lines.</summary>
    Private Function Logged(ByVal Job As Action) As String()
        Dim Log As String = IO.Path.Combine(IO.Path.GetTempPath(), "calmevio-api.log")
        IO.File.Delete(Log)
        Environment.SetEnvironmentVariable("WIN32_STANDIN_LOG", Log)
        Try
            Job()
        Finally
            Environment.SetEnvironmentVariable("WIN32_STANDIN_LOG", Nothing)
        End Try
        Return IO.File.ReadAllLines(Log)
    End Function

    ''' <summary>The stand-in's first metafile line, without the bounds of what was drawn.</summary>
    Private Function Frame(ByVal Line As String) As String
        Return Line.Substring(0, Line.IndexOf(" bounds="))
    End Function

    <Fact>
    Public Sub ApiMode_GoDrawsTheBaselineAndTheSplittingLines()
        UI.Run(Sub()
                   TypeSystem({"1000", "7"})
                   Dim Lines() As String
                   Try
                       Lines = Logged(Sub() F.DrawingThroughAPIToolStripMenuItem.PerformClick())
                   Finally
                       F.DrawingThroughVBToolStripMenuItem.PerformClick()
                   End Try
                   ' Baseline 20 px above the bottom; the bar of H1 at the centre (x 521), its
                   ' branches 3.5 Hz x 10 px/Hz to each side, and the two lines of the doublet.
                   Assert.Contains("LineTo 0 410 1041 410 pen=000000", Lines)
                   Assert.Contains("LineTo 521 20 521 40 pen=000000", Lines)
                   Assert.Contains("LineTo 521 40 486 45 pen=000000", Lines)
                   Assert.Contains("LineTo 521 40 556 45 pen=000000", Lines)
                   Assert.Contains("LineTo 486 45 486 65 pen=000000", Lines)
                   Assert.Contains("LineTo 556 45 556 65 pen=000000", Lines)
                   Assert.Contains(Lines, Function(L) L.StartsWith("TextOut") AndAlso L.EndsWith("text=J1 = 7 Hz"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Copy_WritesTheMetafileAndPutsItOnTheClipboard()
        UI.Run(Sub()
                   TypeSystem({"1000", "7"})
                   EmptyClipboard()
                   If IO.File.Exists(FilNam) Then IO.File.Delete(FilNam)
                   F.ToolStripButton4.PerformClick()
                   Dim Lines() As String = IO.File.ReadAllLines(FilNam)
                   ' The frame, in hundredths of a millimetre at 96 dpi, holds the picture, the header band and the shadow.
                   Assert.Equal("WIN32-STANDIN TEXT METAFILE frame=0 0 " & CInt((1041 + 3) / 96 * 2540) & " " & CInt((430 + 55) / 96 * 2540), Frame(Lines(0)))
                   ' Drawn 26 px lower, below the header band with the title.
                   Assert.Contains("LineTo 1 436 1042 436 pen=000000", Lines)
                   Assert.Contains(Lines, Function(L) L.EndsWith("text=" & F.LabelTitle.Text))
                   ' The J labels once, and no text beside the program's own.
                   Assert.Single(Lines, Function(L) L.EndsWith("text=J1 = 7 Hz"))
                   Assert.DoesNotContain(Lines, Function(L) L.EndsWith("text=1234"))
                   Assert.Equal(1, IsClipboardFormatAvailable(CF_ENHMETAFILE))
                   Dim Header As New ENHMETAHEADER
                   Assert.NotEqual(0, GetEnhMetaFileHeader(GetClipboardData(CF_ENHMETAFILE), Len(Header), Header))
                   ' With the splitting diagram hidden, no J label either.
                   F.SplittingDiagramToolStripMenuItem.PerformClick()
                   F.ToolStripButton4.PerformClick()
                   F.SplittingDiagramToolStripMenuItem.PerformClick()
                   Assert.DoesNotContain(IO.File.ReadAllLines(FilNam), Function(L) L.Contains("text=J1 = "))
                   F.EditToolStripMenuItem.PerformClick()
                   Assert.True(F.PasteToolStripMenuItem.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub Form2_ModeApiAndCopy_DrawTheSpectrumThroughTheStandIn()
        UI.Run(Sub()
                   Dim F2 = CalmeVio.My.MyProject.Forms.Form2
                   OpenInForm2(Bruker.Make(Bruker.Folder("api"), False))
                   Dim Lines() As String
                   Try
                       Lines = Logged(Sub() F2.ModeAPIToolStripMenuItem.PerformClick())
                   Finally
                       F2.ModeVBToolStripMenuItem.PerformClick()
                   End Try
                   ' One black segment a point, and the whole-ppm labels of the axis.
                   Assert.InRange(Lines.Count(Function(L) L.StartsWith("LineTo") AndAlso L.EndsWith("pen=000000")), Bruker.Points - 1, Bruker.Points + 200)
                   For Ppm As Integer = 0 To 8
                       Assert.Contains(Lines, Function(L) L.StartsWith("TextOut") AndAlso L.EndsWith("text=" & Ppm))
                   Next
                   EmptyClipboard()
                   If IO.File.Exists(FilNam2) Then IO.File.Delete(FilNam2)
                   F2.CopyToolStripMenuItem.PerformClick()
                   Lines = IO.File.ReadAllLines(FilNam2)
                   Dim Width As Single = (F2.PictureBox1.ClientRectangle.Width + 2) / 96
                   Dim Height As Single = (F2.PictureBox1.ClientRectangle.Height + F2.PictureBox2.ClientRectangle.Height + F2.Panel3.Height + 3) / 96
                   Assert.Equal("WIN32-STANDIN TEXT METAFILE frame=0 0 " & CInt(Width * 2540) & " " & CInt(Height * 2540), Frame(Lines(0)))
                   Assert.Contains(Lines, Function(L) L.EndsWith("text=Reference: None"))
                   Assert.Contains(Lines, Function(L) L.EndsWith("text=sample"))
                   Assert.Equal(1, IsClipboardFormatAvailable(CF_ENHMETAFILE))
                   Dim Header As New ENHMETAHEADER
                   Assert.NotEqual(0, GetEnhMetaFileHeader(GetClipboardData(CF_ENHMETAFILE), Len(Header), Header))
               End Sub)
    End Sub

    <Fact>
    Public Sub Paste_WithAnEmptyClipboard_SaysThereIsNoPicture()
        UI.Run(Sub()
                   OpenClipboard(F.Handle)
                   EmptyClipboard()
                   CloseClipboard()
                   F.ToolStripButton3.PerformClick()
                   Assert.Equal(New String() {"No Picture!"}, UI.Captions.ToArray())
               End Sub)
    End Sub
End Class
