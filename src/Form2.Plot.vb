' Plots a slice of a sampled trace, the points NInic through NFin of Ygraf, and can add a
' graduated horizontal scale beneath it, using one of two renderers. GrafMesmoWnd issues GDI calls
' on a device context. GrafMesmoVB draws with System.Drawing onto the shared bitmap Pic1, which
' PictureBox1 shows. Both map point i to x = (i - NInic) * NMultexp and y = HeightAd + BaseLine -
' Ygraf(i) * Ymultexp, so NMultexp and Ymultexp must suit the current window before either runs.
' The zoom button and the scroll bar change NInic and NFin, then redraw through whichever of
' ModeAPI or ModeVB is set; the scale comes from XnmrHz / SFMeu and is drawn only when
' ReadWithAcqus is set.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the trace, and when ReadWithAcqus is set the scale, straight onto HpDC; PicOb supplies
    ''' the target width, read late-bound through ClientRectangle.
    ''' </summary>
    Sub GrafMesmoWnd(ByRef HpDC As IntPtr, ByRef HeightAd As Integer, ByRef PicOb As Object)
        Dim Pnt As POINTAPI
        Dim hPen As Integer
        Dim hPen0 As Integer
        Dim M As Double
        Dim SubStr As String
        Dim hFont As Integer
        Dim hFontAntes As Integer
        Dim S2 As Short
        Dim S1 As Integer
        Dim YPixel As Integer
        Dim Valor As Double
        Dim X As Single
        Dim TickLabel As String
        Dim FaceName As String

        Dim br As RECT
        Dim NomeArquivo As String
        Dim hemf As Integer
        Dim ContPont As Integer
        Dim Xgraf As Integer
        Dim IXgraf As Integer
        Dim XIgraf As Integer
        Dim YIgraf As Integer

        ' Selecting the new pen returns the one already in the DC; it is kept in hPen0 and put
        ' back before the new pen is deleted, because a GDI object should not be deleted while it
        ' is selected.
        hPen = CreatePen(PS_SOLID, 0, ColorTranslator.ToOle(Color.Black))
        hPen0 = SelectObject(HpDC, hPen)
        ' Text drawn later leaves its background unfilled.
        SetBkMode(HpDC, TRANSPARENT)

        ' The first sample sits at x = 0, and MoveToEx makes it the start point for the LineTo
        ' calls below.
        YPixel = HeightAd + BaseLine - Ygraf(NInic) * Ymultexp
        MoveToEx(HpDC, 0, YPixel, Pnt)

        ' GrBigPointsLine takes this branch for the connecting line and also the big-point block
        ' further down, so that mode draws both.
        If GrLine Or GrBigPointsLine Then

            For ContPont = NInic + 1 To NFin
                YPixel = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                S1 = (ContPont - NInic) * NMultexp
                LineTo(HpDC, S1, YPixel)
            Next ContPont

        ElseIf GrPoints Then

            For ContPont = NInic + 1 To NFin
                YPixel = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                S1 = (ContPont - NInic) * NMultexp
                Call SetPixel(HpDC, S1, YPixel, ColorTranslator.ToOle(Color.Black))
            Next ContPont

        ElseIf GrMediumPoints Then
            ' Medium points are circles of radius 2 centred on each sample; the first one is drawn
            ' before the loop because the loop starts at NInic + 1.
            X = 2
            S1 = 0
            YPixel = HeightAd + BaseLine - Ygraf(NInic) * Ymultexp
            Call Ellipse(HpDC, S1 - X, YPixel - X, S1 + X, YPixel + X)
            For ContPont = NInic + 1 To NFin
                S1 = (ContPont - NInic) * NMultexp
                YPixel = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                Call Ellipse(HpDC, S1 - X, YPixel - X, S1 + X, YPixel + X)
            Next ContPont

        End If


        If GrBigPoints Or GrBigPointsLine Then
            ' Big points use the same pattern with radius 3.
            X = 3
            S1 = 0
            YPixel = HeightAd + BaseLine - Ygraf(NInic) * Ymultexp
            Call Ellipse(HpDC, S1 - X, YPixel - X, S1 + X, YPixel + X)
            For ContPont = NInic + 1 To NFin
                S1 = (ContPont - NInic) * NMultexp
                YPixel = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                Call Ellipse(HpDC, S1 - X, YPixel - X, S1 + X, YPixel + X)
            Next ContPont

        End If

        SelectObject(HpDC, hPen0)
        DeleteObject(hPen) ' Libera memória

        ' Without scale data the method ends here, with the original pen already restored.
        If Not ReadWithAcqus Then Exit Sub

        hPen = CreatePen(PS_SOLID, 0, ColorTranslator.ToOle(Color.Blue))
        hPen0 = SelectObject(HpDC, hPen)

        FaceName = "Times New Roman"
        ' A negative height asks CreateFont for character height in logical units; 9 * 1.3333
        ' turns 9 points into pixels at 96 DPI, and CInt gives 12. The finer levels use 8, 7 and 6
        ' points, giving 11, 9 and 8.
        hFont = CreateFont(-CInt(9 * 1.3333), 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, FaceName)

        hFontAntes = SelectObject(HpDC, hFont)
        ' The axis line runs 8 pixels below the baseline across the full width, in the blue pen.
        MoveToEx(HpDC, 0, HeightAd + BaseLine + 8, Pnt)
        LineTo(HpDC, CInt(PicOb.ClientRectangle.Width), HeightAd + BaseLine + 8)

        ' These are the scale value at the left edge, truncated to a whole number, tenths,
        ' hundredths and thousandths; each is the first tick value of its level. For a left value
        ' of 7.25 they give 7, 7.2, 7.25 and 7.25.
        FdeltaST = Int(XnmrHz(NInic) / SFMeu)
        Fdelta01ST = Int(XnmrHz(NInic) / SFMeu * 10) / 10
        Fdelta001ST = Int(XnmrHz(NInic) / SFMeu * 100) / 100
        Fdelta0001ST = Int(XnmrHz(NInic) / SFMeu * 1000) / 1000

        List4.Items.Add("FdeltaST=" & FdeltaST)
        List4.Items.Add("Fdelta01ST=" & Fdelta01ST)

        ' XMult is pixels per scale unit. Values fall from left to right, so for a left value of
        ' 7.25, a right value of 2.25 and a width of 500, XMult is 500 / 5 = 100.
        XMult = PicOb.ClientRectangle.Width / ((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu)

        ' The blue pen served only the axis line and the ticks use black; hPen0 still holds the
        ' DC's original pen for the final restore.
        SelectObject(HpDC, hPen0)
        DeleteObject(hPen)
        hPen = CreatePen(PS_SOLID, 0, ColorTranslator.ToOle(Color.Black))
        SelectObject(HpDC, hPen)

        ' A tick for value v lies at (left value - v) * XMult. In the example the whole tick
        ' labelled 7 lands at (7.25 - 7) * 100 = 25 pixels, and it runs from +8 to +17 pixels
        ' below the baseline.
        Xgraf = Round(((XnmrHz(NInic) / SFMeu - FdeltaST) * XMult))
        XIgraf = HeightAd + BaseLine + 8
        IXgraf = Xgraf
        YIgraf = HeightAd + BaseLine + 17
        MoveToEx(HpDC, Xgraf, XIgraf, Pnt)
        LineTo(HpDC, IXgraf, YIgraf)
        TickLabel = CStr(FdeltaST)
        S1 = Len(TickLabel)
        ' Each label is moved left 2.5 pixels per character so it sits roughly centred on its
        ' tick.
        TextOut(HpDC, IXgraf - S1 * 2.5, YIgraf, TickLabel, Len(TickLabel))

        ' Int(span) more whole ticks follow, each labelled one lower. In the example k runs from 1
        ' to 5, and the last tick, at 525, falls past the 500-pixel width.
        For ContPont = 1 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu)
            Xgraf = Round(((XnmrHz(NInic) / SFMeu - FdeltaST + ContPont) * XMult))
            IXgraf = Xgraf
            MoveToEx(HpDC, Xgraf, XIgraf, Pnt)
            LineTo(HpDC, IXgraf, YIgraf)
            TickLabel = CStr(FdeltaST - ContPont)
            S1 = Len(TickLabel)
            TextOut(HpDC, IXgraf - S1 * 2.5, YIgraf, TickLabel, Len(TickLabel))
        Next ContPont

        ' After a For loop, ContPont holds one past its upper bound, so S2 = Int(span) + 1 here,
        ' which is 6 in the example. A finer level is drawn only when the previous loop stopped at
        ' 14 or below, and it gets labels only below 4. In the example the tenths are drawn
        ' without labels, and their loop ends at 51, which skips the hundredths and thousandths.
        S2 = ContPont
        If S2 <= 14 Then

            ' The font is deselected by putting the original back before it is deleted, and then
            ' the smaller font is selected.
            SelectObject(HpDC, hFontAntes)
            DeleteObject(hFont) ' Libera memória

            FaceName = "Times New Roman"
            hFont = CreateFont(-CInt(8 * 1.3333), 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, FaceName)
            SelectObject(HpDC, hFont)

            For ContPont = 0 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu * 10)
                ' Tenth ticks start at Fdelta01ST, which is (7.25 - 7.2) * 100 = 5 pixels in the
                ' example, step by XMult / 10 and reach +14 pixels.
                Xgraf = Round(((XnmrHz(NInic) / SFMeu - Fdelta01ST + ContPont / 10) * XMult))
                IXgraf = Xgraf
                YIgraf = HeightAd + BaseLine + 14
                MoveToEx(HpDC, Xgraf, XIgraf, Pnt)
                LineTo(HpDC, IXgraf, YIgraf)
                If S2 < 4 Then

                    ' Adding 0.0001 before truncating stops 7.2 - 1/10 from dropping to 7.0 when
                    ' it comes out as 7.0999... in binary. A label is written only when the
                    ' fractional part is at least 0.05, which skips tenths that fall on a whole
                    ' tick.
                    Valor = Int((Fdelta01ST - ContPont / 10 + 0.0001) * 10) / 10
                    M = Valor - Int(Valor)
                    If M >= 0.05 Then
                        SubStr = CStr(Valor)
                        TextOut(HpDC, Xgraf - 6, YIgraf, SubStr, Len(SubStr))
                    End If
                End If
            Next ContPont

        End If

        S2 = ContPont
        If S2 <= 14 Then

            SelectObject(HpDC, hFontAntes)
            DeleteObject(hFont) ' Libera memória

            FaceName = "Times New Roman"
            hFont = CreateFont(-CInt(7 * 1.3333), 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, FaceName)
            SelectObject(HpDC, hFont)

            For ContPont = 0 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu * 100)
                ' Hundredth ticks reach +11 pixels and step by XMult / 100.
                Xgraf = Round(((XnmrHz(NInic) / SFMeu - Fdelta001ST + ContPont / 100) * XMult))
                IXgraf = Xgraf
                YIgraf = HeightAd + BaseLine + 11
                MoveToEx(HpDC, Xgraf, XIgraf, Pnt)
                LineTo(HpDC, IXgraf, YIgraf)
                If S2 < 4 Then
                    Valor = Int((Fdelta001ST - ContPont / 100 + 0.00001) * 100) / 100
                    ' M is the fractional part of Valor * 10, so a hundredth value that is a whole
                    ' tenth gets no label.
                    M = Valor * 10 - Int(Valor * 10 + 0.00001)
                    If M >= 0.05 Then
                        SubStr = CStr(Valor)
                        TextOut(HpDC, Xgraf - 6, YIgraf, SubStr, Len(SubStr))
                    End If
                End If
            Next ContPont

        End If

        S2 = ContPont
        If S2 <= 14 Then

            SelectObject(HpDC, hFontAntes)
            DeleteObject(hFont) ' Libera memória

            FaceName = "Times New Roman"
            hFont = CreateFont(-CInt(6 * 1.3333), 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, FaceName)
            SelectObject(HpDC, hFont)

            For ContPont = 0 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu * 1000)
                ' Thousandth ticks reach +10 pixels and step by XMult / 1000.
                Xgraf = Round(((XnmrHz(NInic) / SFMeu - Fdelta0001ST + ContPont / 1000) * XMult))

                IXgraf = Xgraf
                YIgraf = HeightAd + BaseLine + 10
                MoveToEx(HpDC, Xgraf, XIgraf, Pnt)
                LineTo(HpDC, IXgraf, YIgraf)
                If S2 < 4 Then
                    Valor = Int((Fdelta0001ST - ContPont / 1000 + 0.00001) * 1000) / 1000
                    ' Here M is the fractional part of Valor * 100, so a value that is a whole
                    ' hundredth gets no label.
                    M = Valor * 100 - Int(Valor * 100 + 0.00001)
                    If M >= 0.05 Then
                        SubStr = CStr(Valor)
                        TextOut(HpDC, Xgraf - 6, YIgraf, SubStr, Len(SubStr))
                    End If
                End If
            Next ContPont

        End If

        ' The DC's original pen and font go back in before the last created ones are deleted, so
        ' HpDC is left with the objects it came in with.
        SelectObject(HpDC, hPen0)
        DeleteObject(hPen) ' Libera memória

        SelectObject(HpDC, hFontAntes)
        DeleteObject(hFont) ' Libera memória

        ' When both flags are set, an enhanced metafile is read from AddrFormulaSF or FilNamSF and
        ' played into Image4's rectangle on the same DC, and its handle is released right after.
        If ComFormulaSF And Copiando Then
            SetRect(br, Image4.Left, Image4.Top, Image4.Left + Image4.Width, Image4.Top + Image4.Height)
            If DisplExampleSF Then
                NomeArquivo = AddrFormulaSF
            Else
                NomeArquivo = FilNamSF
            End If
            hemf = GetEnhMetaFile(NomeArquivo)
            PlayEnhMetaFile(HpDC, hemf, br)
            DeleteEnhMetaFile(hemf)
        End If

    End Sub

    ''' <summary>
    ''' Does the same drawing with System.Drawing onto Pic1, which is cleared first and given to
    ''' PictureBox1 at the end; the scale width comes from PictureBox1, and HpDC is not read.
    ''' </summary>
    Sub GrafMesmoVB(ByRef HpDC As IntPtr, ByRef HeightAd As Integer)
        Dim FontOneMhz As Font
        Dim FontOneMhz01 As Font
        Dim FontOneMhz001 As Font
        Dim FontOneMhz0001 As Font
        Dim G As Graphics = Graphics.FromImage(Pic1)
        Dim Valor As Double
        Dim M As Double
        G.Clear(PictureBox1.BackColor)
        Dim ContPont As Integer
        Dim S2 As String
        Dim S1 As Integer
        Dim X As Single
        Dim Y As Single
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X0 As Single
        Dim Y0 As Single
        Dim XI As Integer
        Dim YI As Integer

        X0 = 0
        Y0 = CInt(HeightAd + BaseLine - Ygraf(NInic) * Ymultexp)

        ' From here on, a runtime error such as SetPixel outside the bitmap moves on to the next
        ' statement instead of stopping the redraw.
        On Error Resume Next
        Pic1.SetPixel(CInt(X0), CInt(Y0), Color.Black)

        If GrLine Or GrBigPointsLine Then
            For ContPont = NInic + 1 To NFin
                Y = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                X = (ContPont - NInic) * NMultexp
                ' X0 and Y0 carry the previous sample, so each segment starts where the last one
                ' ended.
                G.DrawLine(Pens.Black, X0, Y0, X, Y)
                X0 = X
                Y0 = Y
            Next ContPont

        ElseIf GrPoints Then

            For ContPont = NInic + 1 To NFin
                Y = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                X = (ContPont - NInic) * NMultexp
                ' In points mode the loop stops once x comes within 2 pixels of the right edge.
                If X >= Pic1.Width - 2 Then Exit For
                Call Pic1.SetPixel(CInt(X), CInt(Y), Color.Black)
            Next ContPont

        ElseIf GrMediumPoints Then
            S1 = 2
            X = 0
            Y = HeightAd + BaseLine - Ygraf(NInic) * Ymultexp
            ' DrawEllipse takes a bounding box, so its corner is offset by the radius and its size
            ' is the diameter.
            G.DrawEllipse(Pens.Black, X - S1, Y - S1, 2 * S1, 2 * S1)
            For ContPont = NInic + 1 To NFin
                X = (ContPont - NInic) * NMultexp
                Y = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                G.DrawEllipse(Pens.Black, X - S1, Y - S1, 2 * S1, 2 * S1)
            Next ContPont

        End If

        If GrBigPoints Or GrBigPointsLine Then
            S1 = 3
            X = 0
            Y = HeightAd + BaseLine - Ygraf(NInic) * Ymultexp
            G.DrawEllipse(Pens.Black, X - S1, Y - S1, 2 * S1, 2 * S1)
            For ContPont = NInic + 1 To NFin
                X = (ContPont - NInic) * NMultexp
                Y = HeightAd + BaseLine - Ygraf(ContPont) * Ymultexp
                G.DrawEllipse(Pens.Black, X - S1, Y - S1, 2 * S1, 2 * S1)
            Next ContPont

        End If

        ' Without scale data, the Graphics is released and the method returns before the image is
        ' reassigned and refreshed.
        If Not ReadWithAcqus Then G.Dispose() : Exit Sub

        FontOneMhz = New Font("Times New Roman", 9, FontStyle.Regular, GraphicsUnit.Point)

        G.DrawLine(System.Drawing.Pens.Blue, 0, HeightAd + BaseLine + 8, PictureBox1.ClientRectangle.Width, HeightAd + BaseLine + 8)


        FdeltaST = Int(XnmrHz(NInic) / SFMeu)
        Fdelta01ST = Int(XnmrHz(NInic) / SFMeu * 10) / 10
        Fdelta001ST = Int(XnmrHz(NInic) / SFMeu * 100) / 100
        Fdelta0001ST = Int(XnmrHz(NInic) / SFMeu * 1000) / 1000

        List4.Items.Add("FdeltaST=" & FdeltaST)
        List4.Items.Add("Fdelta01ST=" & Fdelta01ST)

        XMult = PictureBox1.ClientRectangle.Width / ((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu)

        ' Positions here are truncated with Int instead of rounded, so a tick can sit up to a
        ' pixel left of where GrafMesmoWnd puts it; YI stays at +8 as the top of every tick.
        XI = Int(((XnmrHz(NInic) / SFMeu - FdeltaST) * XMult))
        YI = HeightAd + BaseLine + 8
        X1 = XI
        Y1 = HeightAd + BaseLine + 17
        G.DrawLine(System.Drawing.Pens.Black, XI, YI, X1, Y1)
        S2 = FdeltaST
        S1 = Len(S2)
        ' Labels are moved left by 2 pixels plus 3 per character.
        G.DrawString(S2, FontOneMhz, Brushes.Black, X1 - 2 - S1 * 3, Y1)


        For ContPont = 1 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu)
            XI = Int(((XnmrHz(NInic) / SFMeu - FdeltaST + ContPont) * XMult))
            X1 = XI
            G.DrawLine(System.Drawing.Pens.Black, XI, YI, X1, Y1)
            S2 = FdeltaST - ContPont
            S1 = Len(S2)
            G.DrawString(S2, FontOneMhz, Brushes.Black, X1 - 2 - S1 * 3, Y1)
        Next ContPont

        ' Each finer level, with its font, is drawn only when the previous loop ended at 14 or
        ' below; a skipped level leaves ContPont above 14, so the finer ones are skipped too.
        Select Case ContPont
            Case Is <= 14
                FontOneMhz01 = New Font("Times New Roman", 8)

        For ContPont = 0 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu * 10)
            XI = Int(((XnmrHz(NInic) / SFMeu - Fdelta01ST + ContPont / 10) * XMult))
            X1 = XI
            Y1 = HeightAd + BaseLine + 14
            G.DrawLine(System.Drawing.Pens.Black, XI, YI, X1, Y1)
            ' This test is on the loop index itself, so only ticks 0 to 3 of a level can carry
            ' labels, whatever the span.
            If ContPont < 4 Then
                Valor = Int((Fdelta01ST - ContPont / 10 + 0.0001) * 10) / 10
                M = Valor - Int(Valor)
                If M >= 0.05 Then
                    S2 = CStr(Valor)
                    G.DrawString(S2, FontOneMhz01, Brushes.Black, X1 - 9, Y1)
                End If
            End If
        Next ContPont
                ' Each smaller font is created and disposed inside its own Case, so it exists only
                ' while its level is drawn.
                FontOneMhz01.Dispose()
        End Select

        Select Case ContPont
            Case Is <= 14
                FontOneMhz001 = New Font("Times New Roman", 7)

        For ContPont = 0 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu * 100)
            XI = Int(((XnmrHz(NInic) / SFMeu - Fdelta001ST + ContPont / 100) * XMult))
            X1 = XI
            Y1 = HeightAd + BaseLine + 11
            G.DrawLine(System.Drawing.Pens.Black, XI, YI, X1, Y1)
            If ContPont < 4 Then
                Valor = Int((Fdelta001ST - ContPont / 100 + 0.00001) * 100) / 100
                M = Valor * 10 - Int(Valor * 10 + 0.00001)
                If M >= 0.05 Then
                    S2 = CStr(Valor)
                    G.DrawString(S2, FontOneMhz001, Brushes.Black, X1 - 9, Y1)
                End If
            End If
        Next ContPont
                FontOneMhz001.Dispose()
        End Select

        Select Case ContPont
            Case Is <= 14
                FontOneMhz0001 = New Font("Times New Roman", 6)

        For ContPont = 0 To Int((XnmrHz(NInic) - XnmrHz(NFin)) / SFMeu * 1000)
            XI = Int(((XnmrHz(NInic) / SFMeu - Fdelta0001ST + ContPont / 1000) * XMult))

            X1 = XI
            Y1 = HeightAd + BaseLine + 10
            G.DrawLine(System.Drawing.Pens.Black, XI, YI, X1, Y1)
            If ContPont < 4 Then
                Valor = Int((Fdelta0001ST - ContPont / 1000 + 0.00001) * 1000) / 1000
                M = Valor * 100 - Int(Valor * 100 + 0.00001)
                If M >= 0.05 Then
                    S2 = CStr(Valor)
                    G.DrawString(S2, FontOneMhz0001, Brushes.Black, X1 - 10, Y1)
                End If
            End If
        Next ContPont
                FontOneMhz0001.Dispose()
        End Select
        ' The Graphics and the base font are released before the bitmap is shown.
        G.Dispose() : FontOneMhz.Dispose()

        PictureBox1.Image = Pic1
        PictureBox1.Refresh()

    End Sub

    ''' <summary>
    ''' Centres the Label16/Label17 pair under PictureBox2, with Label17 kept 13 pixels right of
    ''' Label16. It then sets the defaults: line style, the bitmap renderer, and a new bitmap the
    ''' size of PictureBox1 for that renderer to draw into.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CenterX As Single
        Dim LabelsWidth As Single = (Label17.Left + Label17.Width) - Label16.Left
        CenterX = PictureBox2.Width / 2 + PictureBox2.Left
        Label16.Left = CenterX - LabelsWidth / 2
        Label17.Left = Label16.Left + 13
        GrLine = True
        Pic1 = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        PictureBox1.Image = Pic1
        RefWidth = 240
        ModeAPI = False
        ModeVB = True
        ' An alpha of 128 makes Image1 a half-transparent magenta.
        Image1.BackColor = Color.FromArgb(128, 255, 0, 255)
        ToolTip1.SetToolTip(PictureBox1, "Press left mouse button and drag" & vbCrLf & "to select part of the spectrum for expansion.")
        Button4.Enabled = False
        ToolStripButton13.Enabled = False

        Label6.Visible = False
        Label8.Visible = False
        Label4.Visible = False
        Label9.Visible = False
        Label14.Visible = False
        Label15.Visible = False

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Call Grafico()

    End Sub

    ''' <summary>
    ''' Zooms in by cutting a tenth of the visible span from each end: NInic = 100 and NFin = 1100
    ''' give a span of 1000, which becomes 200 to 1000. Cont1 / 10 is a Double and is rounded back
    ''' to Integer on assignment.
    ''' </summary>
    Private Sub Command12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command12.Click
        Dim Cont As Integer
        Dim Cont2 As Integer

        Cont = NInic
        Cont2 = NFin
        Dim Cont1 As Integer = NFin - NInic
        NInic = NInic + Cont1 / 10
        NFin = NFin - Cont1 / 10

        ' A window under 7 samples is refused: the old bounds come back and the zoom-in controls
        ' are disabled, but the redraw below still runs.
        If (NFin - NInic) < 7 Then
            NInic = Cont
            NFin = Cont2
            Command12.Enabled = False
            ToolStripButton9.Enabled = False
        End If

        ' NMultexp becomes pixels per sample for the new window.
        NMultexp = PictureBox1.ClientRectangle.Width / (NFin - NInic)
        ' ScrollActive is cleared while Maximum and Value are reset so the Scroll handler does
        ' nothing meanwhile. Value is NInic - 1 because that handler maps Value v back to NInic =
        ' v + 1.
        ScrollActive = False
        HScrollBar1.Minimum = 0
        HScrollBar1.Maximum = NPont - 1 - (NFin - NInic + 1)
        HScrollBar1.Value = NInic - 1
        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        ElseIf ModeVB Then
            Call GrafMesmoVB(0, 0)
        End If

        PictureBox1.Focus()

        ScrollActive = True
        HScrollBar1.Enabled = True
        Command13.Enabled = True
        Command3.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton10.Enabled = True

    End Sub

    ''' <summary>
    ''' Pans without changing the span: NInic follows the scroll bar, so a Value of 49 with a span
    ''' of 800 gives 50 to 850. Nothing happens while ScrollActive is False.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        Dim dif As Integer
        If ScrollActive = False Then Exit Sub
        dif = NFin - NInic
        NInic = HScrollBar1.Value + 1
        NFin = NInic + dif
        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        ElseIf ModeVB Then
            Call GrafMesmoVB(0, 0)
        End If

    End Sub

    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
    End Sub

End Class
