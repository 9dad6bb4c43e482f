' Handles the main window's input events for the spectrum simulation and routes most of them into
' one redraw sequence. Go reads every input box, runs OrdH, AcharNumLinhas, AcharLinhas and
' OrdenarLinhasGerais, then runs the drawing calls. It uses the GDI-style calls on DCPicture when
' SoAPI is set, and otherwise the .NET path, which ends with PictureBox1.Refresh. Trackbar and
' menu handlers change shared fields such as MultH, MultV, GauLorRatio, Lmeio, Altura and the Show
' flags, then either rerun Go or repeat only its drawing steps. Other handlers draw sample text
' with GDI fonts, copy a metafile to the clipboard, and save the current inputs to a text file.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBoxJ3_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_3.KeyPress
        ' Only the Enter key commits the value, so the box is read once per entry rather than on
        ' every keystroke.
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 3)
        End If
    End Sub
   
    ''' <summary>
    ''' Each handler below repeats the same Enter test and passes the row and column numbers taken
    ''' from its control name.
    ''' </summary>
    Private Sub TextBoxJ3_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_4.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 4)
        End If
    End Sub
    Private Sub TextBoxJ3_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_5.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 5)
        End If
    End Sub
   
    Private Sub TextBoxJ3_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_6.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 6)
        End If
    End Sub
   
    Private Sub TextBoxJ3_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_7.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 7)
        End If
    End Sub
   
    Private Sub TextBoxJ3_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_8.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 8)
        End If
    End Sub
   
    Private Sub TextBoxJ3_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_9.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 9)
        End If
    End Sub
   
    Private Sub TextBoxJ3_10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_10.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(3, 10)
        End If
    End Sub
    ''' <summary>
    ''' Row 4 covers columns 1 to 10, while the row 3 handlers here begin at column 3.
    ''' </summary>
    Private Sub TextBoxJ4_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_1.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 1)
        End If
    End Sub
   
    Private Sub TextBoxJ4_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 2)
        End If
    End Sub
   
    Private Sub TextBoxJ4_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_3.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 3)
        End If
    End Sub

    Private Sub TextBoxJ4_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_4.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 4)
        End If
    End Sub
    Private Sub TextBoxJ4_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_5.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 5)
        End If
    End Sub
    Private Sub TextBoxJ4_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_6.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 6)
        End If
    End Sub
    Private Sub TextBoxJ4_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_7.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 7)
        End If
    End Sub
    Private Sub TextBoxJ4_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_8.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 8)
        End If
    End Sub
    Private Sub TextBoxJ4_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_9.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 9)
        End If
    End Sub
    Private Sub TextBoxJ4_10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ4_10.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            Call TextBoxJ_KeyPress(4, 10)
        End If
    End Sub
    Private Sub ButtonGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGo.Click
        Call Go()
    End Sub
    ''' <summary>
    ''' Rebuilds everything from the input boxes by calling each box handler directly rather than
    ''' waiting for Enter in each one.
    ''' </summary>
    Sub Go()
        Dim I As Short
        Dim J As Short
        Call TextBox1_KeyPress13()
        ' The inner loop bound NJ(I) is read when that loop starts, so with NH = 2 and NJ = {1, 3}
        ' the calls are (1,1), (2,1), (2,2), (2,3).
        For I = 1 To NH
            Call TextBox2_KeyPress(I)
        Next
        For I = 1 To NH
            Call TextBox3_KeyPress(I)
        Next
        For I = 1 To NH
            For J = 1 To NJ(I)
                Call TextBoxJ_KeyPress(I, J)
            Next
        Next
        ' AcharDCPicture runs before either branch, so both paths start from whatever it sets up.
        Call AcharDCPicture()
        If SoAPI Then
            ' The four calls ahead of the drawing steps are the same in both branches, so drawing
            ' always works on lines found from the inputs just read.
            Call OrdH()
            Call AcharNumLinhas()
            Call AcharLinhas()
            Call OrdenarLinhasGerais()
            ' In this branch every drawing step gets DCPicture and draws there directly, so
            ' neither PreparaExpSp nor PictureBox1.Refresh follows.
            Call LinhaBaseAPI(DCPicture)
            Call DesenhaChavesAPI(DCPicture)
            Call DesenhaHistogramaAPI(DCPicture)
            ' Every sequence in this class that calls both CalculaGauLor and the GauLor drawing
            ' call runs CalculaGauLor first.
            Call CalculaGauLor()
            Call SoDesenhaExpSpAPI(DCPicture)
            Call SoMarcaMaximosExpSpAPI(DCPicture)
            Call DesenhaGauLorAPI(DCPicture)
        Else
            Call OrdH()
            Call AcharNumLinhas()
            Call AcharLinhas()
            Call OrdenarLinhasGerais()
            Call LinhaBase()
            Call DesenhaChaves()
            Call DesenhaHistograma()
            Call CalculaGauLor()
            ' PreparaExpSp appears only in the non-API sequences, and always just before
            ' SoDesenhaExpSp.
            Call PreparaExpSp()
            Call SoDesenhaExpSp()
            Call SoMarcaMaximosExpSp()
            Call DesenhaGauLor()
            ' Refresh repaints the box so the non-API drawing becomes visible; the API branch has
            ' no matching call.
            PictureBox1.Refresh()
        End If
    End Sub
   
    ''' <summary>
    ''' Changes only MultH, so it skips the reading and line-finding steps of Go and repeats just
    ''' the drawing sequence with the new factor.
    ''' </summary>
    Private Sub TrackBar1_Scroll_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        MultH = TrackBar1.Value
        If SoAPI Then
            Call LinhaBaseAPI(DCPicture)
            Call DesenhaChavesAPI(DCPicture)
            Call DesenhaHistogramaAPI(DCPicture)
            Call CalculaGauLor()
            Call SoDesenhaExpSpAPI(DCPicture)
            Call SoMarcaMaximosExpSpAPI(DCPicture)
            Call DesenhaGauLorAPI(DCPicture)
        Else
            Call LinhaBase()
            Call DesenhaChaves()
            Call DesenhaHistograma()
            Call CalculaGauLor()
            Call PreparaExpSp()
            Call SoDesenhaExpSp()
            Call SoMarcaMaximosExpSp()
            Call DesenhaGauLor()
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub TrackBar2_Scroll_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        ' Same as the MultH handler, except that CalculaGauLor is not called, so the values it
        ' last produced are drawn again at the new MultV.
        MultV = TrackBar2.Value
        If SoAPI Then
            Call LinhaBaseAPI(DCPicture)
            Call DesenhaChavesAPI(DCPicture)
            Call DesenhaHistogramaAPI(DCPicture)
            Call SoDesenhaExpSpAPI(DCPicture)
            Call SoMarcaMaximosExpSpAPI(DCPicture)
            Call DesenhaGauLorAPI(DCPicture)
        Else
            Call LinhaBase()
            Call DesenhaChaves()
            Call DesenhaHistograma()
            Call PreparaExpSp()
            Call SoDesenhaExpSp()
            Call SoMarcaMaximosExpSp()
            Call DesenhaGauLor()
            PictureBox1.Refresh()
        End If
    End Sub
    
    Private Sub TrackBar3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        ' Splits 100 between the two labels: a value of 30 gives GauLorRatio 0.7, Label5 "70 %"
        ' and Label6 "30 %". Subtraction binds tighter than &, so the number is computed before
        ' the text is joined.
        GauLorRatio = (100 - TrackBar3.Value) / 100
        Label5.Text = 100 - TrackBar3.Value & " %"
        Label6.Text = TrackBar3.Value & " %"
        If SoAPI Then
            Call LinhaBaseAPI(DCPicture)
            Call DesenhaChavesAPI(DCPicture)
            Call DesenhaHistogramaAPI(DCPicture)
            Call CalculaGauLor()
            Call SoDesenhaExpSpAPI(DCPicture)
            Call SoMarcaMaximosExpSpAPI(DCPicture)
            Call DesenhaGauLorAPI(DCPicture)
        Else
            Call LinhaBase()
            Call DesenhaChaves()
            Call DesenhaHistograma()
            Call CalculaGauLor()
            Call PreparaExpSp()
            Call SoDesenhaExpSp()
            Call SoMarcaMaximosExpSp()
            Call DesenhaGauLor()
            PictureBox1.Refresh()
        End If
    End Sub
 
    Private Sub TrackBar4_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        ' The / operator divides in floating point, so a trackbar value of 15 gives Lmeio 1.5 and
        ' the label "1.5 Hz"; each trackbar step is 0.1 Hz.
        Lmeio = TrackBar4.Value / 10
        Label8.Text = Lmeio & " Hz"
        If SoAPI Then
            Call LinhaBaseAPI(DCPicture)
            Call DesenhaChavesAPI(DCPicture)
            Call DesenhaHistogramaAPI(DCPicture)
            Call CalculaGauLor()
            Call SoDesenhaExpSpAPI(DCPicture)
            Call SoMarcaMaximosExpSpAPI(DCPicture)
            Call DesenhaGauLorAPI(DCPicture)
        Else
            Call LinhaBase()
            Call DesenhaChaves()
            Call DesenhaHistograma()
            Call CalculaGauLor()
            Call PreparaExpSp()
            Call SoDesenhaExpSp()
            Call SoMarcaMaximosExpSp()
            Call DesenhaGauLor()
            PictureBox1.Refresh()
        End If
    End Sub
    Private Sub HistogramToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HistogramToolStripMenuItem.Click
        ' Only the menu check mark is flipped here and no flag is set; Go runs after the flip, so
        ' any code that reads Checked sees the new state.
        If HistogramToolStripMenuItem.Checked = True Then HistogramToolStripMenuItem.Checked = False Else HistogramToolStripMenuItem.Checked = True
        Call Go()
    End Sub
    
    ''' <summary>
    ''' Draws four labelled sample strings into PictureBox1, one per created GDI font, then puts
    ''' back the DC's previous font and color.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DC As IntPtr
        Dim Hfont As Integer, Height As Integer, weight As Integer
        Dim HfontSim As Integer, HfontExp As Integer, HfontHor As Integer
        Dim rc As Integer, PhFont As Integer, i As Integer, ColorText As Integer
        Dim Angle As Integer, Charset As Integer, italic As Integer, Underline As Integer
        Dim Strikeout As Integer, OutPrecision As Integer, ClipPrecision As Integer
        Dim Quality As Integer, PitchAndFamily As Integer
        Dim TextString As String
        Dim faceName As String
        Dim X As Single, Y As Single, ytxt As Single, xtxt As Single
        ' GetDC is paired with ReleaseDC at the end. The text goes straight onto the control's
        ' surface, so the next repaint of PictureBox1 can paint over it.
        DC = GetDC(PictureBox1.Handle)
        Height = 11

        faceName = "Arial"
        ' Unassigned Integer locals are zero, so apart from the literals these fonts take default
        ' settings; the second argument is the width, where zero lets the font mapper choose.
        ' Escapement and orientation of 900 are tenths of a degree, turning the text 90 degrees,
        ' and the negative height asks for an 11-unit character height.
        Hfont = CreateFont(-Height, Angle, 900, 900, 400, Charset, italic, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)
        faceName = "Arial"
        ' Here -1 falls in the italic position, so with weight 700 this font is bold italic; the
        ' other three use weight 400.
        HfontExp = CreateFont(-Height, Angle, 900, 900, 700, -1, Underline, Strikeout, Charset, OutPrecision, 0, Quality, PitchAndFamily, faceName)
        faceName = "Arial"
        HfontSim = CreateFont(-Height, Angle, 900, 900, 400, Charset, italic, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)
        faceName = "Arial"
        ' Zero escapement keeps this font horizontal, the only one of the four that is.
        HfontHor = CreateFont(-Height, Angle, 0, 0, 400, Charset, italic, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)

        ' SelectObject returns the font it replaces. PhFont keeps it so it can be selected back
        ' before the created fonts are deleted, because a font still selected into a DC should not
        ' be deleted.
        PhFont = SelectObject(DC, HfontSim)
        ColorText = ColorTranslator.ToWin32(Color.Blue)
        ' The previous text color returned here is restored by SetTextColor(DC, i) after drawing.
        i = SetTextColor(DC, ColorText)
        TextString = "hFontSim"
        X = 50
        Y = 50
        ' The text does not paint a background box over the picture.
        SetBkMode(DC, TRANSPARENT)
        ' Len supplies the character count TextOut needs, because TextOut takes an explicit
        ' length.
        TextOut(DC, X, Y, TextString, Len(TextString))
        X = 50
        Y = 120
        ' Later SelectObject calls discard their return value, since PhFont already holds the font
        ' that was in the DC first.
        SelectObject(DC, Hfont)
        TextString = "hFontDU"
        TextOut(DC, X, Y, TextString, Len(TextString))
        X = 100
        Y = 60
        SelectObject(DC, HfontExp)
        TextString = "hFontExp"
        TextOut(DC, X, Y, TextString, Len(TextString))
        X = 100
        Y = 120
        SelectObject(DC, HfontHor)
        TextString = "hFontHor"
        TextOut(DC, X, Y, TextString, Len(TextString))
        SetTextColor(DC, i)
        SelectObject(DC, PhFont)
        ' Deletion comes after the original font is reselected, so none of the four created fonts
        ' is still in the DC.
        DeleteObject(Hfont)
        DeleteObject(HfontHor)
        DeleteObject(HfontExp)
        DeleteObject(HfontSim)
        ReleaseDC(PictureBox1.Handle, DC)
    End Sub
    ''' <summary>
    ''' Draws the string 1234 in black at (50, 30) with Hfont3, a vertical regular-weight font. In
    ''' Hfont2, -1 falls in the underline position, so that font is bold and underlined.
    ''' </summary>
    Private Sub Antiga_()
        Dim DC As Integer, Hfont As Integer, Height As Integer, weight As Integer
        Dim Hfont2 As Integer, Hfont3 As Integer, Hfont4 As Integer, rc As Integer
        Dim PhFont As Integer, i As Integer
        Dim Angle As Integer, Charset As Integer, italic As Integer, Underline As Integer
        Dim Strikeout As Integer, OutPrecision As Integer, ClipPrecision As Integer
        Dim Quality As Integer, PitchAndFamily As Integer
        Dim TrackBar3 As Single
        Dim TextString As String
        Dim faceName As String
        Dim X As Single, Y As Single, ytxt As Single, xtxt As Single
        Dim BackColor As Integer
        BackColor = ColorTranslator.ToWin32(PictureBox1.BackColor)
        DC = GetDC(PictureBox1.Handle)
        Height = 11
        faceName = "Arial"
        Hfont = CreateFont(-Height, Angle, 900, 900, 400, Charset, italic, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)
        faceName = "Arial"
        Hfont2 = CreateFont(-Height, Angle, 900, 900, 700, Charset, -1, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)
        faceName = "Arial"
        Hfont3 = CreateFont(-Height, Angle, 900, 900, 400, Charset, italic, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)
        faceName = "Arial"
        Hfont4 = CreateFont(-Height, Angle, 0, 0, 400, Charset, italic, Underline, Strikeout, OutPrecision, ClipPrecision, Quality, PitchAndFamily, faceName)


        SelectObject(DC, Hfont3)

        SetTextColor(DC, 0)
        TextString = "1234"
        X = 50
        Y = 30
        SetBkMode(DC, TRANSPARENT)
        TextOut(DC, X, Y, TextString, Len(TextString))
        SetTextColor(DC, i)
        SelectObject(DC, PhFont)
        DeleteObject(Hfont)
        DeleteObject(Hfont4)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim DC As IntPtr
        PictureBox1.Image = Nothing
        ' FromFile throws if FilNam is missing or not a readable image, and that happens before
        ' the clipboard is opened.
        PictureBox1.Image = System.Drawing.Image.FromFile(FilNam)
        Call OpenClipboard(Me.Handle)
        ' EmptyClipboard makes this window the clipboard owner. The handle is FilNam's metafile,
        ' which the system owns once SetClipboardData accepts it.
        Call EmptyClipboard()
        ' DC here holds the enhanced-metafile handle read from FilNam, not a device context; that
        ' handle is what goes on the clipboard in CF_ENHMETAFILE format.
        DC = GetEnhMetaFile(FilNam)
        Call SetClipboardData(CF_ENHMETAFILE, DC)
        Call CloseClipboard()
    End Sub
    
    ''' <summary>
    ''' Writes the red caption, rotated 90 degrees, into PictureBox3 through GDI. It selects a
    ''' created font, then restores the previous font and color before deleting the font and
    ''' releasing the DC.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim DC As IntPtr, B As Int32, PhFont As Int32, Hfont As Int32, W As Int32, sp1 As Int32, Y As Int16, NewHeight As Int16, rc As Int32, i As Int32, McString As String
        Dim sp As String, Height As Int32, Angle As Int32, Weight As Int32, Italic As Int32, Underline As Int32
        Dim StrikeOut As Int32, CharSet As Int32, OutPrecision As Int32, ClipPrecision As Int32, Quality As Int32, Escapement As Int32, Orientation As Int32
        Dim PitchAndFamily As Int32, FaceName As String, outputString As String
        Dim BackColor As Integer
        Dim ColorText As Int32

        DC = GetDC(PictureBox3.Handle)
        'To set the font 
        outputString = "Amplitude for the Simulated Spectrum"
        CharSet = 0
        Quality = 0
        ' To create a font with most commonly used attributes 
        Height = -11
        Angle = 0
        Weight = 500
        Italic = 0
        Underline = 0
        StrikeOut = 0
        CharSet = 0
        OutPrecision = 0
        ClipPrecision = 0
        Quality = 0
        PitchAndFamily = 0
        FaceName = "Microsoft sans serif"
        ' Weight 500 is a little heavier than the normal 400, and escapement 900 gives a quarter
        ' turn, so the caption is vertical.
        Hfont = CreateFont(Height, Angle, 900, 900, Weight, Italic, Underline, StrikeOut, CharSet, OutPrecision, ClipPrecision, Quality, PitchAndFamily, FaceName)
        'To select a font into a device context 
        PhFont = SelectObject(DC, Hfont)
        'To set the text color 
        ColorText = ColorTranslator.ToWin32(Color.Red)
        B = SetTextColor(DC, ColorText)
        'To set background mode(text background) 
        SetBkMode(DC, TRANSPARENT)
        'To print the text on context 
        Y = PictureBox3.Height
        TextOut(DC, 0, Y, outputString, Len(outputString))
        'To restore the previous text color 
        SetTextColor(DC, B)
        'To select previous font into device context 
        SelectObject(DC, PhFont)
        'To destroy the created font 
        DeleteObject(Hfont)
        'To release the device context 
        ReleaseDC(PictureBox3.Handle, DC)
    End Sub

    Private Sub DrawingThroughAPIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrawingThroughAPIToolStripMenuItem.Click
        ' Selects the API drawing path and reruns the full sequence, so the picture is redrawn
        ' through DCPicture.
        SoAPI = True
        Call Go()
    End Sub

    Private Sub DrawingThroughVBToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DrawingThroughVBToolStripMenuItem.Click
        SoAPI = False
        ' Switching back reattaches Pic1 as the box image before the full redraw runs with SoAPI
        ' off.
        PictureBox1.Image = Pic1
        Call Go()
    End Sub

    Private Sub ChangeTheNameOfTheHydrogensToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeTheNameOfTheHydrogensToolStripMenuItem.Click
        ' Labels change only on an OK result. The three label arrays are updated for entries 1 to
        ' 4 from NameH whatever NH is, and Go runs inside the loop, once after each entry.
        Dialog1.ShowDialog()
            If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                For I As Integer = 1 To 4
                    Label2_1(I).Text = NameH(I) & " :"
                    Label3(I).Text = "For " & NameH(I) & ":"
                    LabelH(I).Text = NameH(I) & ":"
                    Call Go()
                Next
            End If
    End Sub

    Private Sub JHzLabelsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles JHzLabelsToolStripMenuItem.Click
        ' Checked and ShowLabelJ are flipped together, so they always hold the same value; Go then
        ' redraws with the new setting.
        If JHzLabelsToolStripMenuItem.Checked Then JHzLabelsToolStripMenuItem.Checked = False : ShowLabelJ = False Else JHzLabelsToolStripMenuItem.Checked = True : ShowLabelJ = True
        Call Go()
    End Sub

    Private Sub ChangeThePositionOfJLabelsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeThePositionOfJLabelsToolStripMenuItem.Click
        ' Go runs only when the dialog returns OK; with any other result no redraw is done here.
        Dialog2.ShowDialog()
        If Dialog2.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Call Go()
        End If
    End Sub

    Private Sub SplittingDiagramToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplittingDiagramToolStripMenuItem.Click
        ' Each toggle keeps three things in step: the check mark, ShowSplitDiagram and the
        ' visibility of Panel6.
        If SplittingDiagramToolStripMenuItem.Checked = True Then SplittingDiagramToolStripMenuItem.Checked = False : ShowSplitDiagram = False : Panel6.Visible = False Else SplittingDiagramToolStripMenuItem.Checked = True : ShowSplitDiagram = True : Panel6.Visible = True
        Call Go()
    End Sub

    Private Sub SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Click
        ' Same pattern for ShowLorGau and Panel5.
        If SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Checked = True Then SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Checked = False : ShowLorGau = False : Panel5.Visible = False Else SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Checked = True : ShowLorGau = True : Panel5.Visible = True
        Call Go()
    End Sub

    Private Sub PeakLabelsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PeakLabelsToolStripMenuItem.Click
        ' Same pattern for ShowPeakLabels, with no panel involved.
        If PeakLabelsToolStripMenuItem.Checked = True Then PeakLabelsToolStripMenuItem.Checked = False : ShowPeakLabels = False Else PeakLabelsToolStripMenuItem.Checked = True : ShowPeakLabels = True
        Call Go()
    End Sub

    Private Sub TrackBar5_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll
        ' Altura is 44 minus the trackbar value and AltCasinha is a quarter of it: a value of 4
        ' gives Altura 40 and AltCasinha 10. Like the other scale trackbars, it repeats only the
        ' drawing steps.
        Altura = 44 - TrackBar5.Value
        AltCasinha = Altura / 4
        If SoAPI Then
            Call LinhaBaseAPI(DCPicture)
            Call DesenhaChavesAPI(DCPicture)
            Call DesenhaHistogramaAPI(DCPicture)
            Call CalculaGauLor()
            Call SoDesenhaExpSpAPI(DCPicture)
            Call SoMarcaMaximosExpSpAPI(DCPicture)
            Call DesenhaGauLorAPI(DCPicture)
        Else
            Call LinhaBase()
            Call DesenhaChaves()
            Call DesenhaHistograma()
            Call CalculaGauLor()
            Call PreparaExpSp()
            Call SoDesenhaExpSp()
            Call SoMarcaMaximosExpSp()
            Call DesenhaGauLor()
            PictureBox1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' End stops the program at once, so form closing events do not run and unsaved inputs are not
    ''' written.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        ' Only prepares and shows the dialog. Writing happens in SaveFileDialog1_FileOk, which
        ' fires only when a name is accepted, so cancelling writes nothing.
        SaveFileDialog1.Filter = "Text Files|*.txt|All Files|*.*"
        SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        SaveFileDialog1.FileName = "File1.txt"
        SaveFileDialog1.ShowDialog()
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        ' File number 1 is fixed, so FileOpen throws if that number is already open;
        ' OpenMode.Output replaces any existing file.
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)
        ' Print adds no line break of its own, so each line ends with vbNewLine. After the title,
        ' every line is a value, a space and a # tag naming the field. The order is the file
        ' layout: title, NH, NH shifts, NH counts, J values by index then slot, NH names, and two
        ' trackbar values. With NH = 2 and NJ = {1, 2} that gives 1+1+2+2+3+2+2 = 13 lines.
        ' Numbers are turned into text with the current culture, so the decimal separator follows
        ' the locale.
        Print(1, TituloEsp & vbNewLine)
        Print(1, NH & " #NH" & vbNewLine)
        For I As Integer = 1 To NH
            Print(1, ChemShiftH(I) & " #ChemShiftH(" & I & ")" & vbNewLine)
        Next
        For I As Integer = 1 To NH
            Print(1, NJ(I) & " #NJ(" & I & ")" & vbNewLine)
        Next
        For I As Integer = 1 To NH
            For K As Integer = 1 To NJ(I)
                Print(1, J(I, K) & " #J(" & I & "," & K & ")" & vbNewLine)
            Next
        Next

        For I As Integer = 1 To NH
            Print(1, NameH(I) & " #NameH(" & I & ")" & vbNewLine)
        Next
        ' The trackbar positions are saved rather than GauLorRatio and Lmeio, which the TrackBar3
        ' and TrackBar4 handlers derive from them.
        Print(1, TrackBar3.Value & " #TrackBar3.Value" & vbNewLine)
        Print(1, TrackBar4.Value & " #TrackBar4.Value" & vbNewLine)
        FileClose(1)
    End Sub

    Private Sub OpenExampleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenExampleToolStripMenuItem.Click
        ' OpenTutti is set before ShowDialog, so it already holds False while the modal dialog and
        ' any handlers it raises are running.
        OpenTutti = False
        OpenFileDialog1.Filter = "Text Files|*.txt|All Files|*.*"
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        OpenFileDialog1.ShowDialog()
    End Sub

End Class
