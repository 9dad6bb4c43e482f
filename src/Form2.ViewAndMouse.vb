' Handles the spectrum plot in PictureBox1: zooming, vertical scaling, plot style, renderer
' choice, reading values under the pointer and setting the chemical-shift reference. The visible
' window is points NInic to NFin out of NPont, drawn at NMultexp pixels per point. Most handlers
' change these shared fields and then redraw through GrafMesmo when ModeAPI is set, or GrafMesmoVB
' when ModeVB is set. A drag zoom takes four steps: MouseDown opens Form3 at the start x,
' MouseMove widens it, MouseUp records the end x and enables Button4, and Button4_Click applies
' the new window. Reference picking runs from the Reference menu through MouseMove's peak marking
' to Label11_MouseDown, which shifts XnmrHz.
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Drawing.Imaging


Partial Public Class Form2
    Inherits System.Windows.Forms.Form

#Region "Zoom In"

    ''' <summary>
    ''' Widens the visible window by a tenth of its span on each side, clamped to 1..NPont. For
    ''' example, NInic=100 and NFin=200 become 90 and 210. Once the right edge reaches NPont, the
    ''' view snaps to the full range.
    ''' </summary>
    Private Sub Command13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command13.Click

        Command12.Enabled = True
        ToolStripButton9.Enabled = True

        Dim deltaNini As Integer
        ' CInt rounds the shifted bounds to the nearest integer, with .5 going to the even
        ' neighbour, so a span under 5 points may not widen at all.
        deltaNini = NFin - NInic
        NInic = CInt(NInic - (deltaNini / 10))
        If NInic < 1 Then NInic = 1
        NFin = CInt(NFin + (deltaNini / 10))
        If NFin > NPont Then NFin = NPont
        If NFin = NPont Then NInic = 1   'posição normal 1

        ' Pixels per point for the new window. This must be recomputed before redrawing, or the
        ' plot and MouseMove's point lookup would use the old scale.
        NMultexp = PictureBox1.ClientRectangle.Width / (NFin - NInic)

        ' ScrollActive stays False while the scroll bar's range and value are rewritten, and
        ' becomes True only after they match NInic and NFin.
        ScrollActive = False                 '!!
        If (NFin = NPont) And (NInic = 1) Then
            HScrollBar1.Enabled = False
            Command13.Enabled = False
            ToolStripButton10.Enabled = False
            Command3.Enabled = False
            ToolStripButton2.Enabled = False
        Else
            ' This branch runs only when NFin < NPont, because NFin = NPont forces NInic = 1. That
            ' keeps Value = NInic - 1 within Maximum = NPont - 2 - (NFin - NInic). For example,
            ' with NPont=1000, NInic=90 and NFin=210, Maximum is 877 and Value is 89.
            HScrollBar1.Minimum = 0
            HScrollBar1.Maximum = NPont - 1 - (NFin - NInic + 1)
            HScrollBar1.Value = NInic - 1
            ScrollActive = True                 '!!
        End If

        ' If neither ModeAPI nor ModeVB is set, nothing is redrawn.
        If ModeAPI Then
            GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

        PictureBox1.Focus()

    End Sub

    ''' <summary>
    ''' Multiplies the vertical scale by 1.5 and redraws. Command11 divides it by the same factor,
    ''' so one click of each returns to the starting scale.
    ''' </summary>
    Private Sub Command10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command10.Click

        Ymultexp = Ymultexp * 1.5

        If ModeAPI Then
            GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

        PictureBox1.Focus()

    End Sub

    Private Sub Command11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command11.Click

        Ymultexp = Ymultexp / 1.5

        If ModeAPI Then
            GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

        PictureBox1.Focus()

    End Sub

    ''' <summary>
    ''' Restores the full view: all points, the base horizontal factor Nmult and the base vertical
    ''' factor Ymult. Scrolling and zoom-out are disabled because nothing lies outside the window.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click

        NMultexp = Nmult
        NInic = 1
        NFin = NPont
        HScrollBar1.Enabled = False

        Command13.Enabled = False
        ToolStripButton10.Enabled = False
        Command3.Enabled = False
        ToolStripButton2.Enabled = False

        ' Both YmultVar and Ymultexp are reset, so any Command10 or Command11 scaling is discarded
        ' along with the horizontal zoom.
        YmultVar = Ymult
        Ymultexp = Ymult

        If ModeAPI Then
            GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

        PictureBox1.Focus()

        Command12.Enabled = True

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' Each of these toolbar buttons forwards to the matching menu or command handler, so both
    ''' controls share one code path and one set of enabled states.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        OpenToolStripMenuItem_Click(OpenToolStripMenuItem, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Command3_Click(Command3, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Command12_Click(Command12, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        Command13_Click(Command13, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        Command10_Click(Command10, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Command11_Click(Command11, New System.EventArgs())
    End Sub

#End Region



#Region "Graph View"
    ''' <summary>
    ''' The five plot-style menu items act as a radio group. Each handler sets its own Gr flag and
    ''' check mark, clears the other four, and mirrors the choice onto ToolStripButton3, 4, 6, 7 and
    ''' 8. The Gr flags are what the drawing routines read.
    ''' </summary>
    Private Sub LineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LineToolStripMenuItem.Click

        LineToolStripMenuItem.Checked = True
        GrLine = True
        PointsToolStripMenuItem.Checked = False
        GrPoints = False
        BigPointsToolStripMenuItem.Checked = False
        GrBigPoints = False
        BigPointsLineToolStripMenuItem.Checked = False
        GrBigPointsLine = False
        MediumPointsToolStripMenuItem.Checked = False
        GrMediumPoints = False

        ToolStripButton3.Checked = True
        ToolStripButton4.Checked = False
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = False

        ' The style takes effect immediately by redrawing with the current renderer.
        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

    End Sub

    Private Sub PointsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointsToolStripMenuItem.Click

        LineToolStripMenuItem.Checked = False
        GrLine = False
        PointsToolStripMenuItem.Checked = True
        GrPoints = True
        BigPointsToolStripMenuItem.Checked = False
        GrBigPoints = False
        BigPointsLineToolStripMenuItem.Checked = False
        GrBigPointsLine = False
        MediumPointsToolStripMenuItem.Checked = False
        GrMediumPoints = False

        ToolStripButton3.Checked = False
        ToolStripButton4.Checked = True
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = False

        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If


    End Sub

    Private Sub MediumPointsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MediumPointsToolStripMenuItem.Click

        MediumPointsToolStripMenuItem.Checked = True
        GrMediumPoints = True
        LineToolStripMenuItem.Checked = False
        GrLine = False
        PointsToolStripMenuItem.Checked = False
        GrPoints = False
        BigPointsToolStripMenuItem.Checked = False
        GrBigPoints = False
        BigPointsLineToolStripMenuItem.Checked = False
        GrBigPointsLine = False

        ToolStripButton3.Checked = False
        ToolStripButton4.Checked = False
        ToolStripButton6.Checked = True
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = False

        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

    End Sub

    Private Sub BigPointsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BigPointsToolStripMenuItem.Click

        LineToolStripMenuItem.Checked = False
        GrLine = False
        PointsToolStripMenuItem.Checked = False
        GrPoints = False
        BigPointsToolStripMenuItem.Checked = True
        GrBigPoints = True
        BigPointsLineToolStripMenuItem.Checked = False
        GrBigPointsLine = False
        MediumPointsToolStripMenuItem.Checked = False
        GrMediumPoints = False

        ToolStripButton3.Checked = False
        ToolStripButton4.Checked = False
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = True
        ToolStripButton8.Checked = False

        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

    End Sub

    Private Sub BigPointsLineToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BigPointsLineToolStripMenuItem.Click

        BigPointsLineToolStripMenuItem.Checked = True
        GrBigPointsLine = True
        LineToolStripMenuItem.Checked = False
        GrLine = False
        PointsToolStripMenuItem.Checked = False
        GrPoints = False
        BigPointsToolStripMenuItem.Checked = False
        GrBigPoints = False
        MediumPointsToolStripMenuItem.Checked = False
        GrMediumPoints = False

        ToolStripButton3.Checked = False
        ToolStripButton4.Checked = False
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = True

        If ModeAPI Then
            Call GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        LineToolStripMenuItem_Click(LineToolStripMenuItem, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        PointsToolStripMenuItem_Click(PointsToolStripMenuItem, New System.EventArgs())
        ToolStripButton4.Checked = True
    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        MediumPointsToolStripMenuItem_Click(MediumPointsToolStripMenuItem, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        BigPointsToolStripMenuItem_Click(BigPointsToolStripMenuItem, New System.EventArgs())
    End Sub
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        BigPointsLineToolStripMenuItem_Click(BigPointsLineToolStripMenuItem, New System.EventArgs())
    End Sub


    ' PICTUREBOX

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

#End Region

    ''' <summary>
    ''' A left press with a non-cross cursor starts a drag selection. A right press either cancels
    ''' the selection, re-centres the view on a peak, or cancels reference picking, depending on the
    ''' cursor and FindingReference.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        Dim Xsignal As Single = e.X
        Dim Ysignal As Single = e.Y

        'Inicio do Zoom-In

        If e.Button = System.Windows.Forms.MouseButtons.Left And PictureBox1.Cursor <> Cursors.Cross Then

            ' The start of the drag in picture-box pixels. Button4_Click turns it into a point
            ' index later.
            Xexp1 = Xsignal
            Yexp1 = Ysignal

            ' Form3 is the on-screen selection band. Hiding it first and then showing it with this
            ' form as owner restarts the band for each new drag.
            Form3.Hide()                   '!!aparece invisibilidade
            Form3.Show(Me)

            ' Places the band in screen coordinates by adding the offsets of the picture box,
            ' panels and form to the pointer x. Its width starts from what it had before and is
            ' then set by MouseMove during the drag.
            Form3.Top = PictureBox1.Top + Panel3.Height + Me.Top + Panel1.Top + 30
            Form3.Left = CInt(Xsignal + PictureBox1.Left + Me.Left + Panel1.Left + 10)
            Form3.Height = PictureBox1.Height - Panel3.Height

        ElseIf e.Button = System.Windows.Forms.MouseButtons.Left Then

        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then

            ' With the default cursor, a right click abandons any pending selection: the band is
            ' hidden and the apply-zoom controls are disabled.
            If FindingReference = False And PictureBox1.Cursor Is Cursors.Default Then

                Image1.Visible = False

                Button4.Enabled = False
                ToolStripButton13.Enabled = False

                Form3.Hide()

                ToolTip1.SetToolTip(PictureBox1, "Press left mouse button and drag" & vbCr & vbLf &
                                                               "to select part of the spectrum for expansion.")

                ' Fim do Zoom-In

            ElseIf FindingReference = False And PictureBox1.Cursor Is Cursors.Cross Then

                ' A cross cursor means MouseMove found a peak at Npos. The view is re-centred
                ' there with the same width. For example, NInic=100, NFin=300 and Npos=500 give
                ' 400..600. If the window would pass either end of the data, the view is left
                ' unchanged.
                Dim Delta As Single
                Delta = CSng((NFin - NInic) / 2)

                If Npos - Delta >= 0 And Npos + Delta <= NPont Then

                    NInic = CInt(Npos - Delta)
                    NFin = CInt(Npos + Delta)

                    If ModeAPI Then
                        GrafMesmo(PictureBox1)
                    Else
                        If ModeVB Then GrafMesmoVB(0, 0)
                    End If
                End If

                PictureBox1.Cursor = Cursors.Default
                Label11.Visible = False

            ElseIf FindingReference Then

                ' Right click cancels reference picking and restores the thin marker in its normal
                ' off-peak colour.
                FindingReference = False
                Label11.Width = 1
                Label11.BackColor = ColorTranslator.FromOle(&HFF0000)
                PictureBox1.Cursor = Cursors.Default
                ' Button2's caption holds the reading state. This caption means reading is off, so
                ' the call switches it on.
                If Button2.Text = "Read Data From Graph" Then Button2_Click(Button2, New System.EventArgs())

            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the readout labels on entry only while reading mode (either menu item checked) is on
    ''' and no reference is being picked.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter

        If (FrequencyHzToolStripMenuItem.Checked Or ChemicalShiftppmAndToolStripMenuItem.Checked) And
                                         FindingReference = False Then
            Label11.Visible = True
            Label4.Visible = True
            Label6.Visible = True
            Label8.Visible = True
            Label9.Visible = True
            Label14.Visible = True
            Label15.Visible = True
        End If

    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave

    End Sub


    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove

        ' MouseButtons.Left is &H100000, so the division gives 1 for the left button, 0 for none,
        ' and larger values for the others.
        Dim button As Short = CShort(e.Button \ &H100000)
        Dim modifier As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000)
        Dim Xsignal As Single = e.X
        Dim Ysignal As Single = e.Y
        Dim Zgraf As Double

        Image4.BorderStyle = BorderStyle.None


        ' During a left drag, the selection band grows with the pointer. It grows only while the
        ' pointer is right of the start and inside the picture box, so dragging leftwards leaves
        ' it unchanged.
        If button = 1 Then   ' left mouse button 

            If Xsignal >= Xexp1 And Xsignal <= PictureBox1.ClientRectangle.Width Then
                Form3.Width = CInt(Xsignal - Xexp1)
            End If

        ElseIf (button = 0) And (FrequencyHzToolStripMenuItem.Checked Or ChemicalShiftppmAndToolStripMenuItem.Checked) And
                                                                               FindingReference = False Then
            ToolTip1.SetToolTip(PictureBox1, "")
            ' Label11 follows the pointer's x; PictureBox1's one-pixel border puts the marker line
            ' just left of the pointer, so a right click reaches the picture box. In reference mode
            ' the wider marker over a peak covers the pointer, so the left click then reaches
            ' Label11_MouseDown rather than the picture box.
            Label11.Left = CInt(Xsignal + PictureBox1.Left)
            Label11.Visible = True

            ' Converts pointer x to the nearest point index. The offset pixel count is divided by
            ' pixels per point and added to NInic, and a fractional part above .5 rounds up. For
            ' example, with NMultexp=2.5 and NInic=100, an offset of 251 gives 200.4, so Npos is
            ' 200; an offset of 252 gives 200.8, so Npos is 201.
            Npos = CInt(Int((Xsignal - DHalf) / NMultexp + NInic))
            If ((Xsignal - DHalf) / NMultexp + NInic - Npos) > 0.5 Then Npos = Npos + 1

            ' Indices below 2 are rejected so the neighbour test can read Ygraf(Npos - 1).
            If Npos > NPont Or Npos < 2 Then Exit Sub

            Label4.Visible = True
            Label6.Visible = True
            Label8.Visible = True
            Label9.Visible = True
            Label14.Visible = True
            Label15.Visible = True

            ' A point higher than both neighbours counts as a peak. It is marked yellow with a
            ' cross cursor, which arms the right-click re-centre in MouseDown.
            If Ygraf(Npos) > Ygraf(Npos - 1) And Ygraf(Npos) > Ygraf(Npos + 1) Then
                Label11.BackColor = Color.Yellow
                PictureBox1.Cursor = Cursors.Cross
                Label11.Cursor = Cursors.Cross
                Label6.ForeColor = Color.Red
                Label8.ForeColor = Color.Red
                Label9.ForeColor = Color.Red
                ' Peak height as a percentage of Ymaxgraf, to one decimal: 450 out of 1800 shows
                ' 25. Off a peak, Label15 keeps the last peak's value.
                Zgraf = Ygraf(Npos) / Ymaxgraf * 100
                Label15.Text = CStr(Math.Round(Zgraf, 1))
            Else
                Label11.BackColor = ColorTranslator.FromOle(&HFF0000)
                PictureBox1.Cursor = Cursors.Default
                Label11.Cursor = Cursors.Default
                Label6.ForeColor = Color.Black
                Label8.ForeColor = Color.Black
                Label9.ForeColor = Color.Black
            End If

            Label8.Text = "Point # " & CStr(Npos)

            Label9.Text = CStr(Math.Round(XnmrHz(Npos), 3)) & " Hz"
            ' Dividing hertz by SFO1 gives ppm. For example, 1200 Hz with SFO1=400 shows 3 ppm.
            Label6.Text = CStr(Math.Round(XnmrHz(Npos) / SFO1, 5)) & " ppm"

        ElseIf button = 0 And FindingReference Then

            ' Reference-picking mode. It uses the same index lookup, but a peak gets a red
            ' three-pixel marker and a hand cursor, which Label11_MouseDown waits for.
            ToolTip1.SetToolTip(PictureBox1, "")
            Label11.Left = CInt(Xsignal + PictureBox1.Left)
            Label11.Visible = True

            Npos = CInt(Int((Xsignal - DHalf) / NMultexp + NInic))
            If ((Xsignal - DHalf) / NMultexp + NInic - Npos) > 0.5 Then Npos = Npos + 1

            If Npos > NPont Or Npos < 2 Then Exit Sub

            If Ygraf(Npos) > Ygraf(Npos - 1) And Ygraf(Npos) > Ygraf(Npos + 1) Then
                Label11.BackColor = Color.Red
                Label11.Width = 3
                PictureBox1.Cursor = Cursors.Hand
                Label11.Cursor = Cursors.Hand
            Else
                Label11.BackColor = Color.Black
                Label11.Width = 1
                PictureBox1.Cursor = Cursors.Default
                Label11.Cursor = Cursors.Default
            End If

        Else
            ' Any other state, such as another button held or reading off, hides the numeric
            ' readouts. Label11 itself is left as it is.
            Label6.Visible = False
            Label8.Visible = False
            Label4.Visible = False
            Label9.Visible = False
            Label14.Visible = False
            Label15.Visible = False
        End If

    End Sub

    Private Sub ChemicalShiftppmAndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChemicalShiftppmAndToolStripMenuItem.Click
        Button2_Click(Button2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Toggles only its own check mark. Turning it off also hides the marker and readouts, whereas
    ''' Button2 controls the other menu item.
    ''' </summary>
    Private Sub FrequencyHzToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrequencyHzToolStripMenuItem.Click

        If FrequencyHzToolStripMenuItem.Checked = False Then
            FrequencyHzToolStripMenuItem.Checked = True
        Else
            FrequencyHzToolStripMenuItem.Checked = False
            Label11.Visible = False
            Label6.Visible = False
            Label8.Visible = False
            Label4.Visible = False
            Label9.Visible = False
            Label14.Visible = False
            Label15.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The button's caption is the reading-mode state. Turning reading on hides any pending
    ''' selection band.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '(Read Data From Graph button)
        If Button2.Text = "Read Data From Graph" Then
            Button2.Text = "Don't Read Data From Graph"
            ChemicalShiftppmAndToolStripMenuItem.Checked = True
            Form3.Hide()
        Else
            Button2.Text = "Read Data From Graph"
            ChemicalShiftppmAndToolStripMenuItem.Checked = False
            PictureBox1.Cursor = Cursors.Default
            Label11.Visible = False
        End If

        PictureBox1.Focus()
    End Sub


    ''' <summary>
    ''' Detaches the image and lets pending paint messages run, so the box shows empty. It then
    ''' redraws with GrafMesmoVB, reattaches Pic1 and forces a repaint.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        PictureBox1.Image = Nothing
        Application.DoEvents()
        GrafMesmoVB(0, 0)
        PictureBox1.Image = Pic1
        PictureBox1.Refresh()
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' ModeAPI and ModeVB are kept mutually exclusive. Choosing one clears the other and redraws at
    ''' once with the chosen renderer.
    ''' </summary>
    Private Sub ModeAPIToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeAPIToolStripMenuItem.Click
        ModeAPI = True
        ModeAPIToolStripMenuItem.Checked = True
        ModeVB = False
        ModeVBToolStripMenuItem.Checked = False
        GrafMesmo(PictureBox1)
    End Sub


    Private Sub ModeVBToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModeVBToolStripMenuItem.Click

        ModeVB = True
        ModeVBToolStripMenuItem.Checked = True
        ModeAPI = False
        ModeAPIToolStripMenuItem.Checked = False
        GrafMesmoVB(0, 0)

    End Sub


    ''' <summary>
    ''' Applies the dragged selection as the new window. It needs Xexp1 and Xexp2 from a rightward
    ''' drag; otherwise it returns without changes.
    ''' </summary>
    Public Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click

        '       IMPORTANTE! Zoom feito com as bandas "estendidas" encostadas a esquerda.
        '       Valem xnmr e Zref deste ponto para a frente (valor mais a esquerda).

        If Xexp1 >= Xexp2 Then Exit Sub

        ' The old bounds are kept so that a selection which is too narrow can be undone.
        Dim N0 As Integer, N1 As Integer, nmem As Integer
        N0 = NInic
        N1 = NFin

        HScrollBar1.Enabled = False
        Command13.Enabled = False
        ToolStripButton10.Enabled = False
        Command3.Enabled = False
        ToolStripButton2.Enabled = False

        ScrollActive = False                    '!!

        nmem = NInic

        ' Both pixel positions are converted against the old NInic and NMultexp. For example, with
        ' NInic=1 and 2 pixels per point, 100..300 px becomes points 51..151.
        NInic = CInt(Xexp1 / NMultexp + nmem)
        NFin = CInt(Xexp2 / NMultexp + nmem)

        ' A selection under 7 points restores the previous window. The scroll bar and redraw steps
        ' below still run.
        If (NFin - NInic) < 7 Then
            NInic = N0
            NFin = N1
        End If

        ' Clamps to NPont - 1, one short of the last point, so the scroll bar's range holds NInic - 1.
        If NFin >= NPont Then NFin = NPont - 1
        If NInic < 1 Then NInic = 1


        ' With NPont=1000 and 51..151, Maximum is 898 and Value is 50. The NPont - 1 clamp above
        ' keeps Value within that range.
        HScrollBar1.Minimum = 0
        HScrollBar1.Maximum = NPont - 1 - (NFin - NInic + 1)
        HScrollBar1.Value = NInic - 1

        ' For a 100-point span in an 800-pixel-wide box, NMultexp becomes 8.
        NMultexp = PictureBox1.ClientRectangle.Width / (NFin - NInic)

        ' Keeps the current vertical scale as the zoomed view's base.
        YmultVar = Ymultexp

        If ModeAPI Then
            GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

        ' Controls are re-enabled only after the redraw, so the zoom cannot be re-entered while it
        ' is being applied.
        Button4.Enabled = False
        ToolStripButton13.Enabled = False

        HScrollBar1.Enabled = True
        Command13.Enabled = True
        Command3.Enabled = True
        ToolStripButton10.Enabled = True
        ToolStripButton2.Enabled = True

        ScrollActive = True                    '!!

        Form3.Hide()

        ToolTip1.SetToolTip(PictureBox1, "Press left mouse button and drag" & vbCr & vbLf &
                                                               "to select part of the spectrum for expansion.")

    End Sub

    ''' <summary>
    ''' Records the drag end only for a left release with the default cursor. Whenever the band is
    ''' visible, the apply-zoom controls are enabled, even if the drag did not move rightwards;
    ''' Button4_Click then ignores it.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        Dim Xsignal As Single = e.X
        Dim Ysignal As Single = e.Y

        If e.Button = System.Windows.Forms.MouseButtons.Left And PictureBox1.Cursor Is Cursors.Default Then

            Xexp2 = Xsignal
            Yexp2 = Ysignal

        End If

        If Form3.Visible Then
            Button4.Enabled = True
            ToolStripButton13.Enabled = True
        End If

    End Sub
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        Button4_Click(Button4, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' RefDialog sets NoAdjust and AutoAdjust, which are read once it closes. NoAdjust stops here.
    ''' AutoAdjust runs FindAdjReference and is cleared for the next use. Otherwise
    ''' FindAdjReferenceGeral runs and the user is asked to pick the peak by hand.
    ''' </summary>
    Private Sub ReferenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferenceToolStripMenuItem.Click

        RefDialog.ShowDialog()

        If NoAdjust Then Exit Sub

        If AutoAdjust Then
            FindAdjReference()
            AutoAdjust = False
            Exit Sub
        End If

        FindAdjReferenceGeral()

        Dim Message As String
        Message = "Position the mouse cursor over the desired reference peak; left click" & vbCr & vbLf &
                  "when the line becomes red and the cursor becomes a hand." & vbCr & vbLf &
                  vbCr & vbLf &
                  "To cancel the operation after closing this box, use the right mouse button."

        Dim resposta As MsgBoxResult
        resposta = MsgBox(Message, MsgBoxStyle.OkCancel, "Find Reference")
        ' Only OK starts picking. FindingReference switches MouseMove and MouseDown into
        ' peak-selection behaviour.
        If resposta = MsgBoxResult.Ok Then
            FindingReference = True
        End If

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click

    End Sub


    ''' <summary>
    ''' Uses Npos as last set by MouseMove, which is the peak under the marker. Clicks are ignored
    ''' unless reference picking is active.
    ''' </summary>
    Private Sub Label11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label11.MouseDown

        If FindingReference = False Then Exit Sub

        Label11.Width = 1
        Label11.BackColor = ColorTranslator.FromOle(&HFF0000)

        Dim ReferenceValue As Double
        ' The offset that moves the picked point to RefValue ppm. For example, with SFO1=400 and
        ' RefValue=7.26 the target is 2904 Hz; a peak at 2950 Hz gives 46, and every point moves
        ' down 46 Hz.
        ReferenceValue = XnmrHz(Npos) - (RefValue * SFO1)

        Dim n As Integer
        For n = 1 To NPont
            XnmrHz(n) = XnmrHz(n) - ReferenceValue
        Next

        ' Picking ends after a single shift, so a second click cannot apply the offset again.
        FindingReference = False
        PictureBox1.Cursor = Cursors.Default
        Label5.Text = "Reference: " & Reference & " (" & CStr(RefValue) & " ppm)"

        If ModeAPI Then
            GrafMesmo(PictureBox1)
        Else
            If ModeVB Then GrafMesmoVB(0, 0)
        End If

        ' Turns reading mode back on if it was off, so the new scale can be read at once.
        If Button2.Text = "Read Data From Graph" Then Button2_Click(Button2, New System.EventArgs())

        Command3.Enabled = True
        ToolStripButton2.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies the whole referenced axis and intensities into Xexp and Yexp before
    ''' Form1.TransfAdjustExpData runs. Form1 is then shown and this form is hidden.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim n As Integer
        For n = 1 To NPont
            Xexp(n) = XnmrHz(n)
            Yexp(n) = Ygraf(n)
        Next
        Form1.TransfAdjustExpData()
        Form1.Show()
        Me.Hide()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        MetaFileCreationSpec()
    End Sub

    ''' <summary>
    ''' After the designer setup, the form is allowed a BackColor with partial transparency.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)

    End Sub

End Class
