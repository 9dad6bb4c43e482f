' Reads processing and acquisition parameters from the procs and acqus files near the chosen data
' file. It shows each matched line and its parsed value in List3 and List4, and stores the values
' in shared variables. From these, LittleBig builds a Hz axis for the loaded points and calls
' FindAdjReference, which finds the tallest peak near 0 Hz and can shift the axis onto it;
' FindAdjReferenceGeral instead zooms on a reference given in ppm. ReadParameters (for BigEnd) and
' ReadAcqusFile (for O1, SWh, SFO1 and FirstPointHz) must run before LittleBig. Grafico sets the
' scale factors, and GrafMesmo draws through a Win32 device context.
Imports system.Io
Imports VB = Microsoft.VisualBasic 
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled once FindAdjReferenceGeral has zoomed onto the reference window.
    ''' </summary>
    Public WithEvents Command13 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows the matched procs lines and their parsed values.
    ''' </summary>
    Public WithEvents List3 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Shows the acqus path, the matched lines, the parsed values and the derived axis values.
    ''' </summary>
    Public WithEvents List4 As System.Windows.Forms.ListBox

    Public Sub ReadParameters()
        Dim FileName As String, Pos As Short, LineText As String, A As OpenFileDialog, NName As String, OneByte As Byte, I As Short
        Me.List3.Items.Clear()
        If OpenTutti = False Then
            FileName = Me.OpenFileDialog1.FileName
            Pos = Len(FileName)
            ' Cut the path at the last separator ("\" or "/") so that procs is looked for beside
            ' the chosen file. A path without a separator is left unchanged.
            Do While Pos >= 1
                If Mid(FileName, Pos, 1) = "\" Or Mid(FileName, Pos, 1) = "/" Then
                    FileName = Mid(FileName, 1, Pos - 1)
                    Exit Do
                Else
                    Pos = Pos - 1
                End If
            Loop
        Else
            ' With OpenTutti set, the folder comes from Form1's dialog through RemoveLast, and the
            ' dialog's FileName is written back afterwards.
            A = Form1.OpenFileDialog1
            NName = A.FileName
            FileName = RemoveLast(NName)
            A.FileName = NName
        End If
        ' Reads one byte at a time and builds a line until LF (byte 10), which is removed before
        ' matching. Text after the last LF is never matched.
        FileOpen(1, FileName & "\procs", OpenMode.Binary, OpenAccess.Read)
        Pos = 0
        LineText = ""
        Do While Not EOF(1)
            Pos = Pos + 1

            FileGet(1, OneByte)
            LineText = LineText + Chr(OneByte)
            If OneByte = 10 Then
                LineText = Mid(LineText, 1, Len(LineText) - 1)
                ' Each value starts after the key, its "=" and one space. ABSF1 has 8 characters,
                ' so "##$ABSF1= 12.5" is read from character 10 and Val returns 12.5.
                If Mid(LineText, 1, 8) = "##$ABSF1" Then
                    Me.List3.Items.Add(LineText)
                    LineText = Mid(LineText, 10, Len(LineText) - 9)
                    ABSF1 = Val(LineText)
                    Me.List3.Items.Add("ABSF1=" & ABSF1)
                ElseIf Mid(LineText, 1, 8) = "##$ABSF2" Then
                    Me.List3.Items.Add(LineText)
                    LineText = Mid(LineText, 10, Len(LineText) - 9)
                    ABSF2 = Val(LineText)
                    Me.List3.Items.Add("ABSF2=" & ABSF2)
                    ' This ratio is only displayed, not stored.
                    Me.List3.Items.Add("(ABSF1-ABSF2)/32767=" & (ABSF1 - ABSF2) / 32767)
                ElseIf Mid(LineText, 1, 9) = "##$YMAX_p" Then
                    Me.List3.Items.Add(LineText)
                    LineText = Mid(LineText, 11, Len(LineText) - 10)
                    YMAX_p = Val(LineText)
                    Me.List3.Items.Add("YMAX_p=" & YMAX_p)
                ElseIf Mid(LineText, 1, 9) = "##$YMIN_p" Then
                    Me.List3.Items.Add(LineText)
                    LineText = Mid(LineText, 11, Len(LineText) - 10)
                    YMIN_p = Val(LineText)
                    Me.List3.Items.Add("YMIN_p=" & YMIN_p)
                ElseIf Mid(LineText, 1, 5) = "##$SF" Then
                    Me.List3.Items.Add(LineText)
                    LineText = Mid(LineText, 7, Len(LineText) - 6)
                    SF = Val(LineText)
                    Me.List3.Items.Add("SF=" & SF)
                ElseIf Mid(LineText, 1, 10) = "##$BYTORDP" Then
                    Me.List3.Items.Add(LineText)
                    LineText = Mid(LineText, 12, Len(LineText) - 11)
                    BYTORDP = Val(LineText)
                    Me.List3.Items.Add("BYTORDP=" & BYTORDP)
                    ' LittleBig later uses BigEnd to choose which decoded copy of the points it
                    ' draws.
                    If BYTORDP = 1 Then
                        BigEnd = True
                    Else
                        BigEnd = False
                    End If
                End If
                LineText = ""
            End If
        Loop
        FileClose(1)
    End Sub

    Public Sub ReadAcqusFile()
        Dim Pasta As String, Di As DirectoryInfo, Fi As FileInfo, Fsa() As FileInfo, NameF As System.Windows.Forms.ListViewItem
        Dim FTempName As String, NameFile As Short = 0
        Dim OneByte As Byte, I As Integer, Posit22 As Integer, LineText As String, A As System.Windows.Forms.OpenFileDialog
        Dim FName As String
        Me.List4.Items.Clear()
        FileNotFound = True 'It is assumed that the file was not found

        If OpenTutti = False Then
            Pasta = OpenFileDialog1.FileName
' NameFile counts the passes, and each pass removes one more path segment. On the fifth pass the
' error is shown and the sub exits with FileNotFound still True. When OpenTutti is False, the
' search covers the chosen file's folder and three folders above it.
chr:        NameFile = NameFile + 1
            If NameFile = 5 Then GoTo fim:
            For I = Len(Pasta) To 1 Step -1
                If Mid(Pasta, I, 1) = "\" Or Mid(Pasta, I, 1) = "/" Then
                    Pasta = Mid(Pasta, 1, I - 1)
                    Exit For
                End If
            Next
            GoTo fim1:
fim:        FileNotFound = True
            MsgBox("Cannot open, unable to find file acqus!", MsgBoxStyle.Critical, "Error!")
            Exit Sub
fim1:
        Else
            A = Form1.OpenFileDialog1
            FName = A.FileName
            Pasta = RemoveLast(FName)
            A.FileName = FName
        End If

        ' Clear removes the columns as well as the items, so the header column is added again on
        ' every pass.
        Me.ListView1.Clear()
        ' Display the headers of the columns for the list view
        Dim ch_File As New System.Windows.Forms.ColumnHeader()
        ch_File.Text = "File name"
        ch_File.TextAlign = HorizontalAlignment.Center
        ch_File.Width = 200
        ' Add columns to the ListView object
        ListView1.Columns.Add(ch_File)

        Di = New DirectoryInfo(Pasta)
        Fsa = Di.GetFiles
        If Not Fsa Is Nothing Then
            Dim p As FileInfo
            For Each p In Fsa
                NameF = New System.Windows.Forms.ListViewItem(p.Name)
                NameF.SubItems.Add(p.FullName)
                Me.ListView1.Items.Add(NameF)
            Next
        End If
        ' ListView items are indexed from zero, hence I - 1. Only an exact name match counts.
        For I = 1 To Me.ListView1.Items.Count
            If ListView1.Items.Item(I - 1).Text = "acqus" Then
                FileNotFound = False
                Exit For
            End If
        Next
        If FileNotFound = True Then GoTo chr

        ' Lines are read byte by byte, as in ReadParameters, but with file number 2.
        FileOpen(2, Pasta & "\" & "acqus", OpenMode.Binary, OpenAccess.Read)
        FileNotFound = False
        Me.List4.Items.Add(Pasta & "\" & "acqus")
        I = 0
        LineText = ""
        Do While Not EOF(2)
            I = I + 1
            FileGet(2, OneByte)
            LineText = LineText + Chr(OneByte)

            If OneByte = 10 Then
                LineText = Mid(LineText, 1, Len(LineText) - 1)
                ' NUC1 and SOLVENT keep the raw text after "= " instead of a number.
                If Mid(LineText, 1, 7) = "##$NUC1" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 10, Len(LineText) - 9)
                    Nucleus = LineText
                    Me.List4.Items.Add("Nucleus=" & Nucleus)
                ElseIf Mid(LineText, 1, 5) = "##$O1" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 8, Len(LineText) - 7)
                    O1 = Val(LineText)
                    Me.List4.Items.Add("O1=" & O1)
                ElseIf Mid(LineText, 1, 7) = "##$SFO1" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 10, Len(LineText) - 9)
                    SFO1 = Val(LineText)
                    Me.List4.Items.Add("SFO1=" & SFO1)
                ElseIf Mid(LineText, 1, 10) = "##$SOLVENT" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 13, Len(LineText) - 12)
                    Solvent = LineText
                    Me.List4.Items.Add("Solvent=" & Solvent)
                ElseIf Mid(LineText, 1, 6) = "##$SW=" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 8, Len(LineText) - 7)
                    SW = Val(LineText)
                    Me.List4.Items.Add("SW=" & SW)
                ElseIf Mid(LineText, 1, 7) = "##$SW_h" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 10, Len(LineText) - 9)
                    SWh = Val(LineText)
                    Me.List4.Items.Add("SWh=" & SWh)
                ElseIf Mid(LineText, 1, 5) = "##$TD" Then
                    Me.List4.Items.Add(LineText)
                    LineText = Mid(LineText, 8, Len(LineText) - 7)
                    TD = Val(LineText)
                    Me.List4.Items.Add("TD=" & TD)
                    ' Reading stops at the first line that begins with ##$TD, so keys after it are
                    ' not read.
                    Exit Do
                End If
                LineText = ""
            End If
        Loop
        FileClose(2)

        ' The spectral window is centred on O1. For example, O1 = 3000 and SWh = 8000 give 7000 Hz
        ' for the first point and -1000 Hz for the last.
        FirstPointHz = O1 + SWh / 2
        LastPointHz = O1 - SWh / 2
        Me.List4.Items.Add("FirstPointHz=" & FirstPointHz)
        Me.List4.Items.Add("LastPointHz=" & LastPointHz)
        ' Dividing Hz by SFO1 in MHz gives ppm. For example, 7000 / 400.13 gives about 17.49.
        FirstPointDelta = FirstPointHz / SFO1
        LastPointDelta = LastPointHz / SFO1
        Me.List4.Items.Add("FirstPointDelta=" & (FirstPointDelta))
        Me.List4.Items.Add("LastPointDelta=" & (LastPointDelta))
        ' O1 is converted from Hz to MHz before it is subtracted from SFO1. For example, 400.13 -
        ' 3000/1000000 gives 400.127.
        SFMeu = SFO1 - O1 / 1000000
        Me.List4.Items.Add("SFMeu=" & (SFMeu))
    End Sub

    Public Sub FindTitle()
        Dim Pasta As String, A As System.Windows.Forms.OpenFileDialog, Vers As String
        If OpenTutti = False Then
            Pasta = OpenFileDialog1.FileName
        Else
            A = Form1.OpenFileDialog1
            Pasta = A.FileName
        End If
        ' Trailing segments named 1r, 1 or pdata are removed until another name is last. For
        ' example, "...\sample\10\pdata\1\1r" shows "10".
        Do
            Vers = LastName(Pasta)
            If Vers = "1r" Or Vers = "1" Or Vers = "pdata" Then
                Pasta = RemoveLast(Pasta)
            Else
                Exit Do
            End If
        Loop
        Label10.Text = Vers
    End Sub

    ''' <summary>
    ''' Returns the text after the last separator, "\" or "/".
    ''' </summary>
    Function LastName(ByRef S As String) As String
        Dim CT As Short
        ' The scan runs from the end. "C:\a\b" gives "b", and a trailing separator gives "". With
        ' no separator the result stays Nothing.
        For CT = Len(S) To 1 Step -1
            If Mid(S, CT, 1) = "\" Or Mid(S, CT, 1) = "/" Then
                LastName = Mid(S, CT + 1, Len(S) - CT)
                Exit For
            End If
        Next
    End Function

    Public Sub LittleBig()
        Dim I As Integer

        ' Copies points 1 to NPont and their max and min from the copy that matches the byte order
        ' read from procs.
        If BigEnd Then
            For I = 1 To NPont
                Ygraf(I) = YnmrBE(I)
            Next
            Ymaxgraf = YnmrBEmax
            Ymingraf = YnmrBEmin
            Me.Label13.Text = "Big endian"
        Else
            For I = 1 To NPont
                Ygraf(I) = Ynmr(I)
            Next
            Ymaxgraf = Ynmrmax
            Ymingraf = Ynmrmin
            Me.Label13.Text = "Little endian"
        End If

        Me.List4.Items.Add("NPont=" & NPont)
        ' The window is split into NPont - 1 steps, so the last point lands on LastPointHz. For
        ' example, SWh = 8000 and NPont = 16385 give 0.48828125 Hz per point.
        HzPerPoint = SWh / (NPont - 1)
        Me.List4.Items.Add("HzPerPoint=" & HzPerPoint)
        ' Index 0 is unused. The axis runs downward from FirstPointHz.
        ReDim XnmrHz(NPont)
        XnmrHz(1) = FirstPointHz
        For I = 2 To NPont
            XnmrHz(I) = FirstPointHz - (I - 1) * HzPerPoint
        Next
        Me.List4.Items.Add("LastPoint=" & XnmrHz(NPont))
        FindAdjReference()
    End Sub


    Public Sub FindAdjReference()
        Dim I As Integer, PMet As Integer, ParaMetodo As Short, XMaxValue As Double, PtoMet As Short
        Dim TMSHzProv() As Double, TMSProv() As Integer
        Dim A As System.Windows.Forms.OpenFileDialog, FName As String

        ' Without acqus data nothing is done, and Xexp and Yexp keep their earlier values.
        If ReadWithAcqus = False Then
            Exit Sub
        End If
        ReDim TMSHzProv(200), TMSProv(200)
        ' Estimates the index where the axis crosses 0 Hz. For example, NPont = 16385, O1 = 3000
        ' and 0.48828125 Hz per point give Int(8192.5 + 6144) = 14336, where XnmrHz is about 0.49
        ' Hz.
        PMet = Int(NPont / 2 + O1 / HzPerPoint)
        ParaMetodo = 0

        ' A point counts as a peak only if it is strictly higher than both of its neighbours.
        ' Peaks are stored from index 1 upward.
        For I = PMet - RefWidth / 2 To PMet + RefWidth / 2 'Search before and after the center
            If Ygraf(I) > Ygraf(I - 1) And Ygraf(I) > Ygraf(I + 1) Then
                ParaMetodo = ParaMetodo + 1
                TMSProv(ParaMetodo) = I
                TMSHzProv(ParaMetodo) = FirstPointHz - (I - 1) * HzPerPoint
                List4.Items.Add("TMSHzProv(" & ParaMetodo & ")=" & TMSHzProv(ParaMetodo))
                List4.Items.Add("XnmrHz(" & I & ")=" & XnmrHz(I))
                List4.Items.Add("Ygraf(" & I & ")=" & Ygraf(I))
            End If
        Next
        PtoMet = ParaMetodo
        List4.Items.Add("NumberOfPeaks=" & PtoMet)
        ' Because the search starts at 0, only peaks with positive height can be chosen. If none
        ' qualify, NTMS and TMSHz keep their previous values.
        XMaxValue = 0
        For I = 1 To PtoMet
            If Ygraf(TMSProv(I)) > XMaxValue Then
                NTMS = TMSProv(I)
                XMaxValue = Ygraf(NTMS)
                TMSHz = XnmrHz(NTMS)
            End If
        Next
        List4.Items.Add("NTMS=" & NTMS)
        List4.Items.Add("TMSHz=" & TMSHz)
        List4.Items.Add("Ygraf(NTMS)=" & Ygraf(NTMS))


        ' Shifts the whole axis so the tallest peak sits at 0 Hz, then redraws.
        If AutoAdjust Then
            For I = 1 To NPont
                XnmrHz(I) = XnmrHz(I) - TMSHz
            Next
            Label5.Text = "Reference: TMS (0.00 ppm)"
            If ModeAPI Then
                GrafMesmo(PictureBox1)
            ElseIf ModeVB Then
                GrafMesmoVB(IntPtr.Zero, 0)
            End If
        End If

        ' The experimental arrays receive the axis whether or not it was shifted.
        For I = 1 To NPont
            Xexp(I) = XnmrHz(I)
            Yexp(I) = Ygraf(I)
        Next
    End Sub

    Public Sub FindAdjReferenceGeral()
        Dim I As Integer, PMet As Integer, ParaMetodo As Short, ValorTMSHz As Double, Dif As Double, TMSprovNpont As Integer
        Dim TMSHzProv() As Double, TMSProv() As Integer
        Dim A As System.Windows.Forms.OpenFileDialog, FName As String

        If ReadWithAcqus = False Then
            Exit Sub
        End If

        ReDim TMSHzProv(200), TMSProv(200)
        PMet = Int(NPont / 2 + O1 / HzPerPoint)
        ' Converts the reference from ppm to Hz. For example, 7.26 × 400.13 gives about 2904.9 Hz.
        ValorTMSHz = RefValue * SFO1
        ' This index estimate from the unshifted axis is used while the label reads "Reference:
        ' None". With the figures above, 14336 - 5949.3 gives 8386.
        TMSprovNpont = Int(PMet - ValorTMSHz / HzPerPoint)
        ' Otherwise the axis may have been shifted, so the point nearest the reference is searched
        ' for directly. Starting Dif at 10000 means only points within 10000 Hz can be picked.
        If Not Label5.Text = "Reference: None" Then
            Dif = 10000
            For I = 1 To NPont
                If Math.Abs(XnmrHz(I) - ValorTMSHz) < Dif Then
                    Dif = Math.Abs(XnmrHz(I) - ValorTMSHz)
                    TMSprovNpont = I
                End If
            Next
        End If

        ' The window spans RefWidth points around the reference point. With RefWidth = 200 and
        ' point 8386, it spans 8286 to 8486.
        NInic = TMSprovNpont - RefWidth / 2
        NFin = TMSprovNpont + RefWidth / 2
        ' The zoom is applied only if the window fits inside the data, from point 1 to NPont - 1
        ' as the scroll bar's range needs; otherwise nothing changes.
        If NInic >= 1 And NFin < NPont Then
            ' Sets the horizontal pixels per point for the zoomed window.
            NMultexp = PictureBox1.ClientRectangle.Width / (NFin - NInic)
            ScrollActive = False
            HScrollBar1.Minimum = 0
            ' The scroll value is the zero-based first point. With NPont = 16385, the maximum
            ' becomes 16384 - 201 = 16183 and the value 8285.
            HScrollBar1.Maximum = NPont - 1 - (NFin - NInic + 1)
            HScrollBar1.Value = NInic - 1
            If ModeAPI Then
                GrafMesmo(PictureBox1)
            ElseIf ModeVB Then
                GrafMesmoVB(IntPtr.Zero, 0)
            End If
            ScrollActive = True
            HScrollBar1.Enabled = True
            Command13.Enabled = True
        Else
            Exit Sub
        End If
    End Sub

    Public Sub Grafico()
        ' Sets the horizontal pixels per step for the full spectrum.
        Nmult = PictureBox1.ClientRectangle.Width / (NPont - 1)

        ' Ymult multiplies the gain typed in TextBox1 by the height per intensity unit. BaseLine
        ' adds Ymult × Ymaxgraf to a margin of 5% of the height. For example, height 400, gain 1,
        ' Ymax 1000 and Ymin -200 give Ymult ≈ 0.333 and BaseLine ≈ 353.3.
        Ymult = CSng(Val(Me.TextBox1.Text)) * PictureBox1.ClientRectangle.Height / (Ymaxgraf - Ymingraf)
        'Find the baseline
        BaseLine = Ymult * Ymaxgraf + 0.05 * PictureBox1.ClientRectangle.Height

        ' Resets the zoom state to the full range with no vertical zoom.
        NMultexp = Nmult
        NInic = 1
        NFin = NPont
        YmultVar = Ymult
        Ymultexp = Ymult
        If ModeAPI Then
            GrafMesmo(PictureBox1)
        ElseIf ModeVB Then
            GrafMesmoVB(IntPtr.Zero, 0)
        End If
    End Sub

    Public Sub GrafMesmo(ByRef PicOb As Object)
        Dim PicObDc As IntPtr

        ' DoEvents lets the cleared control repaint before drawing starts on its device context.
        PicOb.Image = Nothing 'This is to delete everything
        Application.DoEvents()
        ' Every GetDC is paired with ReleaseDC after GrafMesmoWnd has drawn.
        PicObDc = GetDC(PicOb.Handle)
        GrafMesmoWnd(PicObDc, 0, PicOb)
        ReleaseDC(PicOb.Handle, PicObDc)
    End Sub

    Public Sub GrafMesmoSemApagar(ByRef PicOb As Object)
        Dim PicObDc As IntPtr
        ' Draws over the current contents without clearing them first.
        PicObDc = GetDC(PicOb.Handle)
        GrafMesmoWnd(PicObDc, 0, PicOb)
        ReleaseDC(PicOb.Handle, PicObDc)
    End Sub

End Class
