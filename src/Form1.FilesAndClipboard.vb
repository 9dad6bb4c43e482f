' Loads a spin-system description from a text file into the module arrays and the form's input
' controls, and handles the formula picture, the experimental spectrum and enhanced metafiles on
' the clipboard. The parameter file is read line by line in a fixed order; the trackbars it does
' not store are then reset and Go() redraws. The OpenTutti flag is set by the open-example command
' before the file dialog opens. It makes the same load also show Formula.emf and open the
' experimental spectrum without asking. Pasting shows a clipboard metafile in PictureBox8 and
' replays it into a metafile file at FilNam3, which Button5 can show again.
Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'TextBoxes to place the numbers of spins, the chemical shifts, couplings and for the
    'tick label in the chemical shift axis

    'TextBoxJ holds the couplings
    'PictureBox3: simulated spectrum
    'PictureBox4: experimental spectrum
    'PictureBox5: spliting diagram
#Region "Abre Exemplos"
    'First, OpenFileDialog1_fileok, OpenExperimentalSpectrumToolStripMenuItem_Click and TrackBar6_Scroll
    'That is the case when you choose Open from the File menu (after having already done a first simulation)
    Private Sub OpenFileDialog1_FileOk(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' Expects lines in this order: title, spin count NH, NH chemical shifts, NH coupling
        ' counts, the couplings of each spin, NH names, the Gaussian/Lorentzian trackbar value and
        ' the line-width trackbar value. Every line after the spin count must contain "#", since
        ' only the text before it is kept. Any read or conversion error jumps to ErrorHandler,
        ' which closes file 1 and shows a message.
        Dim S As String
        Dim IndexS As Short
        Dim I, J, NJi As Short
        On Error GoTo ErrorHandler
        LabelJForced = False
        FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
        'First the title
        S = LineInput(1)
        TituloEsp = S
        LabelTitle.Text = TituloEsp
        LabelTitle.Left = PictureBox1.Left + (PictureBox1.Width - LabelTitle.Width) / 2
        'Then the number of H's, changing the value in the textbox
        S = LineInput(1)
        NH = Val(S)
        ' ListBox1 is not cleared here, so the count and the shifts are appended after whatever it
        ' already lists.
        ListBox1.Items.Add(NH)
        TextBox1.Text = NH
        ' TextBox1_KeyPress13 runs once TextBox1 holds the new count and before the per-spin text
        ' boxes are filled.
        TextBox1_KeyPress13()
        For I = 1 To NH
            S = LineInput(1)
            ' With "7.26 #H1", InStr gives 6 and Mid keeps "7.26 ", which CSng reads as 7.26. A
            ' line without "#" gives 0, so Mid gets length -1 and raises an error, ending the load
            ' in ErrorHandler.
            IndexS = InStr(S, "#")
            S = Mid(S, 1, IndexS - 1)
            ChemShiftH(I) = CSng(S)
            ListBox1.Items.Add(ChemShiftH(I))
            TextBox2(I).Text = ChemShiftH(I)
            TextBox2(I).Visible = True
        Next I
        For I = 1 To NH
            S = LineInput(1)
            IndexS = InStr(S, "#")
            S = Mid(S, 1, IndexS - 1)
            NJ(I) = Val(S)
            TextBox3(I).Text = NJ(I)
            TextBox3(I).Visible = True
        Next I
        ' Couplings are read spin by spin, NJ(I) lines each, so the file holds NJ(1)+...+NJ(NH)
        ' coupling lines; counts 2, 1, 1 mean four lines, the first two for spin 1.
        For I = 1 To NH
            NJi = NJ(I)
            For J = 1 To NJi
                S = LineInput(1)
                IndexS = InStr(S, "#")
                S = Mid(S, 1, IndexS - 1)
                ' The loop variable J hides the module's J array, so the array has to be reached
                ' as Module1.J.
                Module1.J(I, J) = CSng(S)
                TextBoxJ(I, J).Text = Module1.J(I, J)
                TextBoxJ(I, J).Visible = True
            Next J
        Next I
        'And now the labels
        For I = 1 To NH
            S = LineInput(1)
            IndexS = InStr(S, "#")
            ' The space written before "#" is not part of the name.
            S = Trim(Mid(S, 1, IndexS - 1))
            NameH(I) = S
            Label2_1(I).Text = NameH(I) & " :"
            Label3(I).Text = "For " & NameH(I) & ":"
            LabelH(I).Text = NameH(I) & ":"
        Next I
        ' The trackbar lines are assigned as text; non-numeric text or a value outside the
        ' trackbar's range raises an error, which ErrorHandler catches.
        S = LineInput(1)
        IndexS = InStr(S, "#")
        S = Mid(S, 1, IndexS - 1)
        TrackBar3.Value = S
        ' A trackbar value of 30 gives GauLorRatio 0.7, Label5 "70 %" and Label6 "30 %".
        GauLorRatio = (100 - TrackBar3.Value) / 100
        Label5.Text = (100 - TrackBar3.Value) & " %"
        Label6.Text = TrackBar3.Value & " %"
        'And now LineWidth
        S = LineInput(1)
        IndexS = InStr(S, "#")
        S = Mid(S, 1, IndexS - 1)
        TrackBar4.Value = S
        ' The trackbar holds tenths of a hertz: a value of 15 gives Lmeio 1.5 and Label8 "1.5 Hz".
        Lmeio = TrackBar4.Value / 10
        Label8.Text = Lmeio & " Hz"
        FileClose(1)
        ' Trackbars 1, 2, 5 and 6 are not stored in the file, so each load sets them back to fixed
        ' starting values.
        CondiçõesIniciais()
        PictureBox8.Visible = False
        If OpenTutti Then
            ' With OpenTutti set, the picture is taken as Formula.emf under the path RemoveLast
            ' returns for the parameter file, and the experimental spectrum is opened with preset
            ' options before the Go() of this load.
            S = RemoveLast(OpenFileDialog1.FileName)
            S = S & "\Formula.emf"
            ExamplePictureAdd(S)
            OpenExperimentalSpectrumToolStripMenuItem_Click(OpenExperimentalSpectrumToolStripMenuItem, New System.EventArgs())
        End If
        Go()
        ' Cleared only when the load reaches this point, so a later plain File-Open skips the
        ' formula and the spectrum.
        OpenTutti = False
        Exit Sub
ErrorHandler:
        FileClose(1)
        MsgBox("Ops!", MsgBoxStyle.Critical, "Ops!!")
    End Sub

    ''' <summary>
    ''' With OpenTutti, Dialog3 is skipped and its options are preset; otherwise DoEvents lets Form2
    ''' paint before the modal Dialog3 blocks. NotOpen found True before or after Form2.OpenFull is
    ''' reset and nothing is transferred; OpenOpt 3 also returns early; every other case ends in
    ''' TransfAdjustExpData. Errors here, including those raised inside TransfAdjustExpData, mark
    ''' the spectrum as not read and hide Panel7 and the menu entry.
    ''' </summary>
    Private Sub OpenExperimentalSpectrumToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenExperimentalSpectrumToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        If Not OpenTutti Then
            Form2.Show()
            System.Windows.Forms.Application.DoEvents()
            Dialog3.ShowDialog()
        Else
            OpenOpt = 1
            AutoAdjust = True
            RefWidth = 240
        End If
        If NotOpen Then
            NotOpen = False
            Me.Focus()
            Exit Sub
        End If
        Form2.OpenFull()
        If NotOpen Then
            NotOpen = False
        ElseIf OpenOpt = 3 Then
            Exit Sub
        Else
            Me.Focus()
            TransfAdjustExpData()
        End If
        Exit Sub
ErrorHandler:
        MsgBox("Olalá")
        ExpEspLido = False
        Panel7.Visible = False
        ExperimentalSpectrumToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Marks the experimental spectrum as read, shows Panel7 and the menu entry, and seeds MultVExp
    ''' and TrackBar6 from MultV before Go() redraws. Setting TrackBar6.Value in code does not raise
    ''' its Scroll event, so TrackBar6_Scroll does not run from here.
    ''' </summary>
    Sub TransfAdjustExpData()
        'transfere les donnés de AdjustExpData pour OpenExperimentalSpectrumToolStripMenuItem_Click
        ExpEspLido = True
        Panel7.Visible = True
        ExperimentalSpectrumToolStripMenuItem.Enabled = True
        MultVExp = MultV
        TrackBar6.Value = MultVExp

        Go()
        PictureBox1.Refresh()
    End Sub
    ''' <summary>
    ''' Only user movement of TrackBar6 reaches this handler. Both branches redraw the same layers
    ''' in the same order, later calls drawing over earlier ones; with SoAPI they draw through the
    ''' device context Module2.DCPicture, otherwise through the managed routines followed by a
    ''' refresh of PictureBox1.
    ''' </summary>
    Private Sub TrackBar6_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TrackBar6.Scroll
        MultVExp = TrackBar6.Value
        If SoAPI Then
            'Only call the API calls
            LinhaBaseAPI(Module2.DCPicture)
            DesenhaChavesAPI(Module2.DCPicture)
            DesenhaHistogramaAPI(Module2.DCPicture)
            SoDesenhaExpSpAPI(Module2.DCPicture)
            SoMarcaMaximosExpSpAPI(Module2.DCPicture)
            DesenhaGauLorAPI(Module2.DCPicture)
        Else
            LinhaBase()
            DesenhaChaves()
            DesenhaHistograma()
            'Just to recalculate the parameters of the experimental window
            PreparaExpSp()
            SoDesenhaExpSp()
            SoMarcaMaximosExpSp()
            DesenhaGauLor()
            PictureBox1.Refresh()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Draws two small fixed patterns of alternating black and red vertical lines straight onto the
    ''' window handles of PictureBox6 and PictureBox7 and doubles PictureBox8's size. Drawing made
    ''' through FromHwnd is not kept by the controls and disappears at their next repaint.
    ''' </summary>
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        Dim g, h As System.Drawing.Graphics
        PictureBox8.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox8.Width = PictureBox8.Width * 2
        PictureBox8.Height = PictureBox8.Height * 2

        g = System.Drawing.Graphics.FromHwnd(PictureBox6.Handle)

        g.DrawLine(Pens.Black, 0, 0, 0, 10)
        g.DrawLine(Pens.Red, 1, 5, 1, 15)
        g.DrawLine(Pens.Black, 2, 10, 2, 20)
        g.DrawLine(Pens.Red, 3, 15, 3, 25)
        g.DrawLine(Pens.Black, 4, 15, 4, 25)
        g.DrawLine(Pens.Red, 5, 10, 5, 20)
        g.DrawLine(Pens.Black, 6, 5, 6, 15)
        g.DrawLine(Pens.Red, 7, 0, 7, 10)

        h = System.Drawing.Graphics.FromHwnd(PictureBox7.Handle)

        h.DrawLine(Pens.Black, 0, 0, 0, 10)
        h.DrawLine(Pens.Red, 1, 5, 1, 15)
        h.DrawLine(Pens.Black, 2, 10, 2, 20)
        h.DrawLine(Pens.Red, 3, 15, 3, 25)
        h.DrawLine(Pens.Black, 4, 10, 4, 20)
        h.DrawLine(Pens.Red, 5, 5, 5, 15)
        h.DrawLine(Pens.Black, 6, 0, 6, 10)
        g.Dispose() : h.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the metafile that PasteToolStripMenuItem_Click writes at FilNam3.
    ''' </summary>
    Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click
        ExamplePictureAdd(FilNam3)
    End Sub
    ''' <summary>
    ''' Draws the vertical axis captions into the bitmaps Pic5, Pic4 and Pic3 and assigns them to
    ''' PictureBox5, 4 and 3, clearing each bitmap first so earlier drawing is wiped. The
    ''' splitting-diagram caption runs top to bottom from the top-left corner.
    ''' </summary>
    Sub PictureBoxLabelBitmap()
        Dim Title As String
        Dim GraphicsBitMapLabel, GraphicsBitMapA3, GraphicsBitMapExpSpe As System.Drawing.Graphics
        Dim FontPic As System.Drawing.Font
        Dim DrawFormatLabel As New System.Drawing.StringFormat
        'prepare the labels
        'spliting diagram
        GraphicsBitMapLabel = System.Drawing.Graphics.FromImage(Pic5)
        FontPic = New System.Drawing.Font("Microsoft sans serif", 8.25!)
        DrawFormatLabel.FormatFlags = Drawing.StringFormatFlags.DirectionVertical
        GraphicsBitMapLabel.Clear(PictureBox5.BackColor)
        GraphicsBitMapLabel.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        Title = "Splitting  Diagram  Amplitude"
        Dim X, Y As Short
        Y = 0
        X = 0
        GraphicsBitMapLabel.DrawString(Title, FontPic, Brushes.Black, X, Y, DrawFormatLabel)
        PictureBox5.Image = Pic5
        PictureBox5.Refresh()
        'experimental spectrum
        GraphicsBitMapA3 = System.Drawing.Graphics.FromImage(Pic4)
        GraphicsBitMapA3.Clear(PictureBox4.BackColor)
        GraphicsBitMapA3.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        Title = "Experimental Spectrum Amplitude"
        ' The path is anchored 3 pixels inside the bottom-right corner, where vertical text would
        ' run downward off the bitmap; turning it 180 degrees about that anchor brings it back
        ' inside running upward, so the caption reads from bottom to top.
        X = PictureBox4.Width - 3
        Y = PictureBox4.Height - 3
        Dim Gp As New System.Drawing.Drawing2D.GraphicsPath
        Gp.AddString(Title, PictureBox4.Font.FontFamily, 0, 11, New PointF(X, Y), DrawFormatLabel)
        Dim m As New System.Drawing.Drawing2D.Matrix
        m.RotateAt(180, New PointF(X, Y))
        Gp.Transform(m)
        ' Draw the path to screen.
        GraphicsBitMapA3.FillPath(Brushes.Blue, Gp)
        Gp.Dispose()
        PictureBox4.Image = Pic4
        PictureBox4.Refresh()
        'spectrum
        GraphicsBitMapExpSpe = System.Drawing.Graphics.FromImage(Pic3)
        GraphicsBitMapExpSpe.Clear(PictureBox3.BackColor)
        GraphicsBitMapExpSpe.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        Title = "Simulated Spectrum Amplitude"
        X = PictureBox3.Width - 3
        Y = PictureBox3.Height - 3
        Dim Gp2 As New System.Drawing.Drawing2D.GraphicsPath
        Gp2.AddString(Title, PictureBox3.Font.FontFamily, 0, 11, New PointF(X, Y), DrawFormatLabel)
        Dim m2 As New System.Drawing.Drawing2D.Matrix
        m2.RotateAt(180, New PointF(X, Y))
        Gp2.Transform(m2)
        ' Draw the path to screen.
        GraphicsBitMapExpSpe.FillPath(Brushes.Red, Gp2)
        Gp2.Dispose()
        PictureBox3.Image = Pic3
        PictureBox3.Refresh()
    End Sub

    ''' <summary>
    ''' The timer disables itself first, so the captions are drawn once each time it is enabled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        PictureBoxLabelBitmap()
    End Sub

    ''' <summary>
    ''' Toggles the check mark and ShowExpSpec; Panel7 reappears only if an experimental spectrum
    ''' has been read, and Go() redraws in both states.
    ''' </summary>
    Private Sub ExperimentalSpectrumToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ExperimentalSpectrumToolStripMenuItem.Click
        If ExperimentalSpectrumToolStripMenuItem.Checked Then
            ExperimentalSpectrumToolStripMenuItem.Checked = False
            ShowExpSpec = False
            Panel7.Visible = False

        Else
            ExperimentalSpectrumToolStripMenuItem.Checked = True
            ShowExpSpec = True
            If ExpEspLido Then
                Panel7.Visible = True
            End If
        End If
        Go()
    End Sub
    Private Sub PictureBox1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PictureBox1.Click

    End Sub
    Private Sub PictureBox1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
    End Sub
    ''' <summary>
    ''' Only prepares the dialog; the chosen file is shown by OpenFileDialog2_FileOk through
    ''' ExamplePictureAdd.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem3.Click
        OpenFileDialog2.Filter = "Metafiles|*.emf|Metafiles|*.wmf|All Files|*.*"
        OpenFileDialog2.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        OpenFileDialog2.ShowDialog()
    End Sub

    Private Sub OpenFileDialog2_FileOk(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog2.FileOk
        ExamplePictureAdd(OpenFileDialog2.FileName)
    End Sub
    ''' <summary>
    ''' Shared by OpenFileDialog1_FileOk, OpenFileDialog2_FileOk and Button5_Click. AutoSize makes
    ''' PictureBox8 take the picture's own size; S is not changed despite ByRef.
    ''' </summary>
    Sub ExamplePictureAdd(ByRef S As String)
        PictureBox8.Visible = False
        PictureBox8.SizeMode = PictureBoxSizeMode.AutoSize
        ' Image.FromFile keeps the file open while the image is in use. A missing file raises an
        ' error to the caller. The file is opened natively, so "\" becomes the platform's separator.
        PictureBox8.Image = System.Drawing.Image.FromFile(S.Replace("\", IO.Path.DirectorySeparatorChar))
        PictureBox8.Visible = True
    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditToolStripMenuItem.Click
        ' Paste is enabled only while an enhanced metafile is on the clipboard.
        If IsClipboardFormatAvailable(CF_ENHMETAFILE) = 0 Then
            PasteToolStripMenuItem.Enabled = False
        Else
            PasteToolStripMenuItem.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Shows the clipboard's enhanced metafile in PictureBox8, scaled so its larger side is 200
    ''' pixels, then plays the same metafile into a new enhanced metafile file at FilNam3 framed by
    ''' the header's frame rectangle.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If IsClipboardFormatAvailable(CF_ENHMETAFILE) = 0 Then
            MsgBox("There is no metafile picture in the clipboard!", MsgBoxStyle.Critical, "No Picture!")
        Else
            Dim ratio As Single
            Dim hmdc, hMF, hFin As Integer
            Dim Chand As IntPtr
            Dim mF As System.Drawing.Imaging.Metafile
            PictureBox8.Visible = False
            PictureBox8.SizeMode = PictureBoxSizeMode.AutoSize
            OpenClipboard(Me.Handle)
            Chand = GetClipboardData(CF_ENHMETAFILE)
            ' False means disposing the Metafile object does not delete the handle, which belongs
            ' to the clipboard.
            mF = New System.Drawing.Imaging.Metafile(Chand, False)
            PictureBox8.Image = mF

            ' The header call needs the structure size in bytes; it fills Mylpemh, whose frame and
            ' bounds rectangles are used below.
            Dim Sz As Integer = Len(Mylpemh)
            GetEnhMetaFileHeader(CInt(Chand), Sz, Mylpemh)
            HandleFil = Chand

            CloseClipboard()

            ' Taken while AutoSize still holds the picture's own size. For 400x300 the ratio is
            ' 0.5, giving 200x150; for 250x500 the taller side decides, ratio 0.4, giving 100x200.
            ratio = 200 / PictureBox8.Width
            If PictureBox8.Height > PictureBox8.Width Then
                ratio = 200 / PictureBox8.Height
            End If

            PictureBox8.SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox8.Width = PictureBox8.Width * ratio
            PictureBox8.Height = PictureBox8.Height * ratio
            PictureBox8.Visible = True
            System.Windows.Forms.Application.DoEvents()
            Module1.SetRect(rectAreaClip, Mylpemh.rclFrame.Left, Mylpemh.rclFrame.Top, Mylpemh.rclFrame.Right, Mylpemh.rclFrame.Bottom)
            hmdc = GetDC(0)
            ' The screen DC from GetDC(0) serves as reference and is released at the end; the
            ' header's frame becomes the new metafile's frame.
            hMF = CreateEnhMetaFile(hmdc, FilNam3, rectAreaClip, "0")
            If hMF <> 0 Then
                Module1.SetMapMode(hMF, 8)
                ' The window extent is the frame size and the viewport extent the header's bounds
                ' size, so the replayed drawing is scaled from frame units onto the bounds size.
                Module2.SetWindowExtEx(hMF, rectAreaClip.Right - rectAreaClip.Left, rectAreaClip.Bottom - rectAreaClip.Top, Nothing)
                Module2.SetViewportExtEx(hMF, Mylpemh.rclBounds.Right - Mylpemh.rclBounds.Left, Mylpemh.rclBounds.Bottom - Mylpemh.rclBounds.Top, Nothing)
                Module1.PlayEnhMetaFile(hMF, HandleFil, rectAreaClip)
            Else
                MsgBox("NECA DE PITIBIRIBA")
            End If
            ' Closing finishes the file at FilNam3; deleting the returned handle frees it in
            ' memory while the file stays on disk.
            hFin = CloseEnhMetaFile(hMF)
            DeleteEnhMetaFile(hFin)
            ReleaseDC(0, hmdc)


        End If

    End Sub

    Private Sub LabelTitle_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LabelTitle.DoubleClick
        Dim InputBoxAnswer As String = InputBox("Enter a new title for the spectrum", "Rename Spectrum", TituloEsp)
        ' InputBox returns an empty string on Cancel as well as on an empty entry, and both keep
        ' the old title.
        If InputBoxAnswer = "" Then
            InputBoxAnswer = TituloEsp
        End If
        TituloEsp = InputBoxAnswer
        LabelTitle.Text = TituloEsp
        ' Centers the title over PictureBox1: with Left 10, Width 600 and a 200-pixel label, Left
        ' becomes 10 + 200 = 210.
        LabelTitle.Left = PictureBox1.Left + (PictureBox1.Width - LabelTitle.Width) / 2

    End Sub

    Sub CondiçõesIniciais()
        TrackBar1.Value = 10
        TrackBar2.Value = 200
        TrackBar5.Value = 24
        TrackBar6.Value = 200
    End Sub


    ''' <summary>
    ''' OpenTutti must be set before ShowDialog, because OpenFileDialog1_FileOk runs during the
    ''' dialog and reads it to also load the formula and the experimental spectrum.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem4.Click
        OpenTutti = True
        OpenFileDialog1.Filter = "Text Files|*.txt|All Files|*.*"
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        OpenFileDialog1.ShowDialog()

    End Sub


    Private Sub CopyToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CopyToolStripMenuItem.Click
        BlackWhite = False
        MetaFileCreation()

    End Sub
    ''' <summary>
    ''' EmptyClipboard after opening takes clipboard ownership for this window and clears previous
    ''' content; once SetClipboardData succeeds the system owns the metafile handle, so the caller
    ''' must not delete it.
    ''' </summary>
    Public Sub CopyClip(ByVal hMDC As IntPtr)
        OpenClipboard(Me.Handle)
        EmptyClipboard()
        SetClipboardData(CF_ENHMETAFILE, hMDC)
        CloseClipboard()
    End Sub

    ''' <summary>
    ''' This and the following toolbar and duplicate menu handlers forward to a menu item's handler,
    ''' passing that item as sender.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenToolStripMenuItem.Click
        OpenExampleToolStripMenuItem_Click(OpenExampleToolStripMenuItem, New System.EventArgs())
    End Sub

    Private Sub OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem.Click
        ToolStripMenuItem4_Click(ToolStripMenuItem4, New System.EventArgs())
    End Sub

    Private Sub OpenExperimentalSpectrumToolStripMenuItem1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenExperimentalSpectrumToolStripMenuItem1.Click
        OpenExperimentalSpectrumToolStripMenuItem_Click(OpenExperimentalSpectrumToolStripMenuItem, New System.EventArgs())
    End Sub

    Private Sub OpenFormulaToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OpenFormulaToolStripMenuItem.Click
        ToolStripMenuItem3_Click(ToolStripMenuItem3, New System.EventArgs())
    End Sub

    Private Sub ToolStripButton2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripButton2.Click
        SaveToolStripMenuItem_Click(SaveToolStripMenuItem, New System.EventArgs())
    End Sub

    Private Sub ToolStripButton3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripButton3.Click
        PasteToolStripMenuItem_Click(PasteToolStripMenuItem, New System.EventArgs())
    End Sub

    Private Sub ToolStripButton4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripButton4.Click
        CopyToolStripMenuItem_Click(CopyToolStripMenuItem, New System.EventArgs())

    End Sub

    Private Sub ToolStripButton5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripButton5.Click
        Form2.Show()
    End Sub

    Private Sub LabelTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LabelTitle.Click
    End Sub

    Private Sub ToolStripButton6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripButton6.Click
        LabelTitle_DoubleClick(LabelTitle, New System.EventArgs())

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem5.Click
        Form4.Show()
    End Sub

    ''' <summary>
    ''' Disabled before the message box because a modal box keeps processing messages, and the timer
    ''' would otherwise tick again and stack further boxes.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        MsgBox("Picture file not found; check your 'Examples' folder!" & vbCrLf & vbCrLf & _
        "If you don't want to see this message again, please" & vbCrLf & _
        "choose 'How to install the 'Examples' folder' in the" & vbCrLf & _
               "'Help' menu, and follow the instructions", MsgBoxStyle.Critical, "Error on reading file")
    End Sub

End Class
