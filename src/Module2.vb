' Draws a spectrum figure with raw GDI calls on whatever device context it is given. The figure
' has a baseline, a coupling tree for each proton, optional J labels, a stick histogram, the
' simulated line-shape curve with peak labels, the experimental points and their maxima, and a
' titled frame. Every drawing routine creates its own pen or font, selects it, draws, then
' reselects the previous object before deleting its own. The routines share module-level state:
' HorzAdd and VertAdd are set only by LinhaBaseAPI, MultH by DesenhaChavesAPI and LabelJAPI, and
' MultV by DesenhaHistogramaAPI, so a drawing pass must call them in the order MetaFileCreation
' uses. MetaFileCreation records that pass into an enhanced metafile and hands the result to
' Form1.CopyClip.
Option Strict Off
Option Explicit On
Imports System.Drawing.Imaging
Module Module2
    ''' <summary>
    ''' Background modes for SetBkMode: with TRANSPARENT, TextOut leaves the lines behind the text
    ''' visible; with OPAQUE, the text cell is filled with the background colour first.
    ''' </summary>
    Public Const TRANSPARENT As Integer = 1
    Public Const OPAQUE As Integer = 2

    ''' <summary>
    ''' Pen style for CreatePen; every pen here is solid with width 0, which GDI draws one device
    ''' pixel wide.
    ''' </summary>
    Public Const PS_SOLID As Integer = 0

    ''' <summary>
    ''' Same layout as the Win32 POINT structure; used only as the last argument of MoveToEx.
    ''' </summary>
    Public Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure
    ''' <summary>
    ''' Module-wide handle to the device context of PictureBox1's window, filled by AcharDCPicture.
    ''' </summary>
    Public DCPicture As IntPtr

    ''' <summary>
    ''' With Option Strict Off, the Integer handles returned by CreatePen, CreateFont and
    ''' SelectObject are converted implicitly when passed to the IntPtr parameters of SelectObject
    ''' and DeleteObject.
    ''' </summary>
    Public Declare Function CreatePen Lib "gdi32" (ByVal nPenStyle As Integer, ByVal nWidth As Integer, ByVal crColor As Integer) As Integer 'criar lápis
    ''' <summary>
    ''' Arguments follow the Win32 order: height (negative means character height in logical units),
    ''' width, escapement and orientation in tenths of a degree, weight, italic, underline,
    ''' strikeout, then charset through pitch-and-family, and the face name.
    ''' </summary>
    Public Declare Function CreateFont Lib "gdi32" _
          Alias "CreateFontA" (ByVal H As Integer, ByVal W As Integer, ByVal E As Integer, ByVal O As Integer, ByVal p4 As Integer, ByVal I As Integer, ByVal u As Integer, ByVal S As Integer, ByVal C As Integer, ByVal OP As Integer, ByVal CP As Integer, ByVal Q As Integer, ByVal PAF As Integer, ByVal F As String) As Integer
    Public Declare Function SelectObject Lib "gdi32" (ByVal hdc As IntPtr, ByVal hObject As IntPtr) As Integer
    Public Declare Function SetTextColor Lib "gdi32" (ByVal hdc As IntPtr, ByVal crColor As Integer) As Integer
    Public Declare Function DeleteObject Lib "gdi32" (ByVal hObject As IntPtr) As Integer
    Public Declare Function GetDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function CreateCompatibleDC Lib "gdi32" (ByVal hdc As IntPtr) As IntPtr
    Public Declare Function SetBkMode Lib "gdi32" (ByVal hdc As IntPtr, ByVal nBkMode As Integer) As Integer
    ''' <summary>
    ''' ANSI entry point; every caller passes Len of the string as the character count.
    ''' </summary>
    Public Declare Function TextOut Lib "gdi32" Alias "TextOutA" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal lpString As String, ByVal nCount As Integer) As Integer
    'Draw Other API
    Public Declare Function BeginPath Lib "gdi32" (ByVal hdc As IntPtr) As IntPtr
    Public Declare Function EndPath Lib "gdi32" (ByVal hdc As IntPtr) As IntPtr
    Public Declare Function MoveToEx Lib "gdi32" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal lpPoint As POINTAPI) As Integer
    Public Declare Function LineTo Lib "gdi32" (ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer) As Integer
    'Other API
    Public Declare Function IsClipboardFormatAvailable Lib "user32" (ByVal wFormat As Integer) As Integer
    Public Declare Function SetWindowExtEx Lib "gdi32" (ByVal hdc As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByVal lpSize As Size) As Integer
    Public Declare Function SetViewportExtEx Lib "gdi32" (ByVal hdc As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByVal lpSize As Size) As Integer
    Public Declare Function SetClipboardData Lib "user32" Alias "SetClipboardData" (ByVal wFormat As Integer, ByVal hMem As IntPtr) As IntPtr
    Public Declare Function EmptyClipboard Lib "user32" Alias "EmptyClipboard" () As Integer
    'Subs		
    Public Sub AcharDCPicture()
        'Inicializando DCPicture
        DCPicture = GetDC(Form1.PictureBox1.Handle)
    End Sub

    Public Sub LinhaBaseAPI(ByVal HpDC As IntPtr)
        Dim myGraphics As Graphics = Graphics.FromImage(Pic1)
        ' On screen the bitmap Pic1 is cleared to AliceBlue and the box repainted before GDI draws
        ' on top; while Copiando (metafile recording) nothing is cleared.
        If Not Copiando Then
            myGraphics.Clear(Color.AliceBlue)
            Form1.PictureBox1.Refresh()

            System.Threading.Thread.SpinWait(100000)

            HorzAdd = 0 : VertAdd = 0
        Else
            ' Shifting the whole figure 1 px right and 26 px down during copying places it below
            ' the 25 px header band that MolduraAPI draws.
            HorzAdd = 1 : VertAdd = 26
        End If
        Dim LPHpPen, CorPen As Integer
        Dim OldPen As Integer
        Dim PrevPoint As POINTAPI

        ' DRAW BASE LINE
        CorPen = System.Drawing.ColorTranslator.ToWin32(Color.Black)
        ' Created pen is selected into the DC, and the pen it replaces is kept so it can be put
        ' back before deletion.
        LPHpPen = CreatePen(PS_SOLID, 0, CorPen)
        OldPen = SelectObject(HpDC, LPHpPen)

        ' E.g. Height 400 gives y = 380 on screen and 406 while copying.
        Dim Yloc As Single = (Form1.PictureBox1.Height - 20) + VertAdd
        MoveToEx(HpDC, CInt(0 + HorzAdd), CInt(Yloc), PrevPoint)
        LineTo(HpDC, CInt(Form1.PictureBox1.Width + HorzAdd), CInt(Yloc))

        ' Old pen must be reselected first, because a pen still selected into a DC should not be
        ' deleted.
        SelectObject(HpDC, OldPen)
        DeleteObject(LPHpPen)
        myGraphics.Dispose()
        '----------------------------------------------------------------------------
        'END
    End Sub
    ''' <summary>
    ''' Draws the splitting tree for each proton: a name, a vertical bar at its shift, and for each
    ''' coupling a fan down to a row of twice as many bars. Returns at once when ShowSplitDiagram is
    ''' False, and ends by calling LabelJAPI when ShowLabelJ is set.
    ''' </summary>
    Public Sub DesenhaChavesAPI(ByVal HpDC As IntPtr)
        Dim i As Short
        Dim PrevPoint As POINTAPI

        If ShowSplitDiagram = False Then Return
        Dim Xcentro, Xbarra, theX, Xlinha, Xdireito, Xesquerdo, Ylinha, Yapontap As Single
        Dim JJ, IMulti, k As Short
        Dim LPHpPen, CorPen As Integer
        Dim OldPen As Integer
        Dim texto As String
        Dim LPHpFontname, LPHpOldFont As Integer
        Dim CorTexto As Integer
        Dim OldTextColor As Integer
        CorPen = System.Drawing.ColorTranslator.ToWin32(Color.Black)
        LPHpPen = CreatePen(PS_SOLID, 0, CorPen)
        OldPen = SelectObject(HpDC, LPHpPen)

        texto = "API Drawing Mode"
        LPHpFontname = CreateFont(-13, 0, 0, 0, 500, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        LPHpOldFont = SelectObject(HpDC, LPHpFontname)
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Red)
        ' OldTextColor keeps the colour that was set before this routine, and that colour is
        ' restored at the end.
        OldTextColor = SetTextColor(HpDC, CorTexto)
        ' Text drawn from here on is black, on a transparent background.
        SetBkMode(HpDC, TRANSPARENT)
        '
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Black)
        SetTextColor(HpDC, CorTexto)

        ' Horizontal centre of the plot, e.g. Width 800 gives 400.5 (401.5 while copying);
        ' PicCenterHz is drawn there.
        Xcentro = CSng((Form1.PictureBox1.Width + 1) / 2 + HorzAdd)
        ' Bar height shrinks as TrackBar5 grows, e.g. value 4 gives Altura 40 and AltCasinha 10,
        ' the height of each fan.
        Altura = 44 - Form1.TrackBar5.Value
        AltCasinha = CShort(Altura / 4)
        MultH = Form1.TrackBar1.Value
        ' For proton i in 1..NH, the bar x is Xcentro - (ChemShiftH(i) - PicCenterHz) * MultH, so
        ' larger shifts go left; e.g. 10 Hz above PicCenterHz at MultH 2 lands 20 px left of
        ' centre.
        For i = 1 To NH
            'Calcula a posição horizontal da barra
            Xbarra = Xcentro - (ChemShiftH(i) - PicCenterHz) * MultH
            'e Escreve o nome
            theX = Xbarra - 8
            ' Name starts 8 px left of the bar, 3 px below the top offset.
            TextOut(HpDC, CInt(theX), CInt(3 + VertAdd), NameH(i), Len(NameH(i)))
            ' Desenha a barra de chemical shift
            MoveToEx(HpDC, CInt(Xbarra), CInt(20 + VertAdd), PrevPoint)
            ' Main bar spans y 20..20+Altura, e.g. 20..60.
            LineTo(HpDC, CInt(Xbarra), CInt(20 + VertAdd + Altura))
            ' Desenha o Acoplamento do proton i
            ' caso tenha algum.
            If NJ(i) > 0 Then
                ' Fan for the first coupling ends J/2 Hz either side, e.g. J = 7 Hz at MultH 2
                ' gives tips 7 px left and right, AltCasinha px below the bar bottom.
                Xesquerdo = Xbarra - (J(i, 1) / 2) * MultH
                Xdireito = Xbarra + (J(i, 1) / 2) * MultH
                Yapontap = 20 + VertAdd + Altura + AltCasinha
                ' aponta as casinhas
                MoveToEx(HpDC, CInt(Xbarra), CInt(20 + VertAdd + Altura), PrevPoint)
                LineTo(HpDC, CInt(Xesquerdo), CInt(Yapontap))
                MoveToEx(HpDC, CInt(Xbarra), CInt(20 + VertAdd + Altura), PrevPoint)
                LineTo(HpDC, CInt(Xdireito), CInt(Yapontap))
            End If

            ' Level IMulti has 2^IMulti bars (2, 4, 8, ...), whose Hz positions come from LinJ(i,
            ' IMulti, k).
            For IMulti = 1 To NJ(i)
                JJ = CShort(2 ^ IMulti)
                For k = 1 To JJ
                    ' Same Hz-to-pixel mapping as Xbarra, written relative to the main bar.
                    Xlinha = Xbarra - (ChemShiftH(i) - LinJ(i, IMulti, k)) * MultH
                    ' Desenha as barrinhas verticais que vão
                    ' compondo a multiplicidade dos chemical shifts
                    Ylinha = 20 + VertAdd + IMulti * (Altura + AltCasinha)
                    ' Level rows sit at 20 + VertAdd + IMulti*(Altura+AltCasinha), e.g. 70 and 120
                    ' for Altura 40, each Altura tall.
                    MoveToEx(HpDC, CInt(Xlinha), CInt(Ylinha), PrevPoint)
                    LineTo(HpDC, CInt(Xlinha), CInt(Ylinha + Altura))
                    ' Desenha o Acoplamento do chemical shift
                    ' caso tenha algum.
                    If IMulti < NJ(i) Then
                        ' Each bar that is not on the last level gets its own fan of width J(i,
                        ' IMulti+1) leading down to the next row.
                        Xesquerdo = Xlinha - (J(i, IMulti + 1) / 2) * MultH
                        Xdireito = Xlinha + (J(i, IMulti + 1) / 2) * MultH
                        Yapontap = Ylinha + Altura + AltCasinha
                        '  aponta as casinhas
                        MoveToEx(HpDC, CInt(Xlinha), CInt(Ylinha + Altura), PrevPoint)
                        LineTo(HpDC, CInt(Xesquerdo), CInt(Yapontap))
                        MoveToEx(HpDC, CInt(Xlinha), CInt(Ylinha + Altura), PrevPoint)
                        LineTo(HpDC, CInt(Xdireito), CInt(Yapontap))
                    End If
                Next
            Next
        Next
        ' Pen, font and text colour are restored and the created objects deleted before LabelJAPI
        ' runs, so that routine starts from the DC's original selections.
        SelectObject(HpDC, OldPen)
        DeleteObject(LPHpPen)
        SelectObject(HpDC, LPHpOldFont)
        DeleteObject(LPHpFontname)
        SetTextColor(HpDC, OldTextColor)
        If ShowLabelJ Then LabelJAPI(HpDC)
    End Sub
    ''' <summary>
    ''' Redraws names and main bars like DesenhaChavesAPI and writes each coupling constant as "Jn =
    ''' value Hz". HOrd(i) picks the placement: 1 puts the label left of the fan, 4 puts it right,
    ''' and any other value centres it under the main bar in a smaller font.
    ''' </summary>
    Public Sub LabelJAPI(ByVal HpDC As IntPtr)
        Dim i As Short
        Dim Xcentro, Xbarra, Xlinha, Xesquerdo, theX, Yesquerdo, Xdireito, Ydireito As Single
        Dim IMulti, JJ, k As Short
        Dim FontSinal, FontJ As Font
        Dim myGraphics As Graphics
        Dim LPHpPen, CorPen As Integer
        Dim OldPen As Integer
        Dim texto As String
        Dim LPHpFont1Name, LPHpFont2Name, LPHpOldFont As Integer
        Dim CorTexto As Integer
        Dim OldTextColor As Integer
        Dim PrevPoint As POINTAPI

        CorPen = System.Drawing.ColorTranslator.ToWin32(Color.Black)
        LPHpPen = CreatePen(PS_SOLID, 0, CorPen)
        OldPen = SelectObject(HpDC, LPHpPen)
        texto = "API Drawing Mode"
        ' Two GDI fonts: Font1 (13 px) for side labels and Font2 (11 px) for the centred labels.
        LPHpFont1Name = CreateFont(-13, 0, 0, 0, 500, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        LPHpFont2Name = CreateFont(-11, 0, 0, 0, 500, 0, 0, 0, 0, 0, 0, 0, 0, "Arial") 'cria uma nova fonte
        LPHpOldFont = SelectObject(HpDC, LPHpFont1Name)
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Red)
        OldTextColor = SetTextColor(HpDC, CorTexto)
        SetBkMode(HpDC, TRANSPARENT)
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Black)
        SetTextColor(HpDC, CorTexto)
        '---------------------------------------------------
        Dim sJrange, sJ, sJpequeno As SizeF
        ' Layout bounds for MeasureString; the GDI+ fonts here are only used to measure widths,
        ' while the text itself is drawn with the GDI fonts.
        sJrange = New SizeF(100, 200)
        sJ = New SizeF
        sJpequeno = New SizeF
        FontSinal = New Font("Arial", 10)
        FontJ = New Font("Arial", 7, FontStyle.Bold)

        ' GDI+ Graphics on the picture box window, used only for MeasureString.
        myGraphics = Graphics.FromHwnd(Form1.PictureBox1.Handle)
        Xcentro = CSng((Form1.PictureBox1.Width + 1) / 2 + HorzAdd)
        Altura = 44 - Form1.TrackBar5.Value
        AltCasinha = CShort(Altura / 4)

        MultH = Form1.TrackBar1.Value
        For i = 1 To NH
            'Calcula a posição horizontal da barra
            Xbarra = Xcentro - (ChemShiftH(i) - PicCenterHz) * MultH
            'e Escreve o nome
            theX = Xbarra - 8
            ' Names and main bars are drawn again at the same positions as in DesenhaChavesAPI.
            TextOut(HpDC, CInt(theX), CInt(3 + VertAdd), NameH(i), Len(NameH(i)))
            ' Desenha a barra de chemical shift
            MoveToEx(HpDC, CInt(Xbarra), CInt(20 + VertAdd), PrevPoint)
            LineTo(HpDC, CInt(Xbarra), CInt(20 + VertAdd + Altura))
            ' Desenha o Acoplamento do proton i
            ' caso tenha algum.
            If NJ(i) > 0 Then
                Xesquerdo = Xbarra - (J(i, 1) / 2) * MultH
                Xdireito = Xbarra + (J(i, 1) / 2) * MultH
                Ydireito = 20 + VertAdd + Altura + AltCasinha
                ' - Escreve o valor da constante de acoplamento
                texto = "J1 = " & J(i, 1) & " Hz"
                ' sJ (Arial 10) positions left-side labels, and sJpequeno (bold Arial 7) centres
                ' the small labels.
                sJ = myGraphics.MeasureString(texto, FontSinal, sJrange)
                sJpequeno = myGraphics.MeasureString(texto, FontJ, sJrange)
                ' With HOrd 1 the label ends 2 px left of the left fan tip; with 4 it starts 5 px
                ' right of the right tip.
                If HOrd(i) = 1 Then
                    TextOut(HpDC, CInt(Xesquerdo - sJ.Width - 2), CInt(Ydireito), texto, Len(texto))
                ElseIf HOrd(i) = 4 Then
                    TextOut(HpDC, CInt(Xdireito + 5), CInt(Ydireito), texto, Len(texto))
                Else
                    ' Centred label uses Font2 with an opaque background, so the bar behind it is
                    ' hidden, and then returns to transparent mode and the previous font.
                    Dim PrevFont As Integer
                    'Chama fonte MenoresQue1
                    PrevFont = SelectObject(HpDC, LPHpFont2Name)
                    SetBkMode(HpDC, OPAQUE)
                    TextOut(HpDC, CInt(Xbarra - (sJpequeno.Width / 2)), CInt(Ydireito + 3), texto, Len(texto))
                    SetBkMode(HpDC, TRANSPARENT)
                    'volta fonte anterior
                    SelectObject(HpDC, PrevFont)
                End If
            End If
            For IMulti = 1 To NJ(i)
                ' Same 2^IMulti bar count as in DesenhaChavesAPI; here only positions are computed
                ' and no bars are drawn.
                JJ = CShort(2 ^ IMulti)
                For k = 1 To JJ
                    Xlinha = Xbarra - (ChemShiftH(i) - LinJ(i, IMulti, k)) * MultH
                    ' Posição vertical das barrinhas
                    ' que compõem a multiplicidade dos chemical shifts
                    Yesquerdo = 20 + VertAdd + IMulti * (Altura + AltCasinha)
                    ' Acoplamento do chemical shift
                    ' caso tenha algum.
                    If IMulti < NJ(i) Then
                        Xesquerdo = Xlinha - (J(i, IMulti + 1) / 2) * MultH
                        Xdireito = Xlinha + (J(i, IMulti + 1) / 2) * MultH
                        Ydireito = Yesquerdo + Altura + AltCasinha

                        ' Only the first bar of a level writes the label, so each J value appears
                        ' once per level.
                        If k = 1 Then
                            'Caso seja a primeira Constante de acoplamento
                            texto = "J" & IMulti + 1 & " = " & J(i, IMulti + 1) & " Hz"
                            ' VB evaluates IMulti + 1 before &, so level 1 yields "J2 = ... Hz".
                            sJ = myGraphics.MeasureString(texto, FontSinal, sJrange)
                            sJpequeno = myGraphics.MeasureString(texto, FontJ, sJrange)
                            If HOrd(i) = 1 Then
                                TextOut(HpDC, CInt(Xesquerdo - sJ.Width - 2), CInt(Ydireito), texto, Len(texto))
                            ElseIf (HOrd(i) <> 4) Then
                                ' Centred labels for deeper levels are placed under the main bar,
                                ' not under the current bar.
                                Xlinha = Xbarra
                                Dim PrevFont As Integer
                                'Chama fonte MenoresQue1
                                PrevFont = SelectObject(HpDC, LPHpFont2Name)
                                SetBkMode(HpDC, OPAQUE)
                                TextOut(HpDC, CInt(Xlinha - (sJpequeno.Width / 2)), CInt(Ydireito + 3), texto, Len(texto))
                                SetBkMode(HpDC, TRANSPARENT)
                                'volta fonte anterior
                                SelectObject(HpDC, PrevFont)
                            End If
                        End If
                    End If
                Next k
                ' HOrd 4 labels are written after the k loop, using Xdireito and Ydireito from the
                ' last bar processed on this level.
                If IMulti < NJ(i) Then
                    If HOrd(i) = 4 Then
                        'Escreve à direita do desdobramento
                        texto = "J" & IMulti + 1 & " = " & J(i, IMulti + 1) & " Hz"
                        TextOut(HpDC, CInt(Xdireito + 5), CInt(Ydireito), texto, Len(texto))
                    End If
                End If
            Next IMulti
        Next i
        ' Both fonts, the pen and the GDI+ objects are released; the text colour goes back to the
        ' value captured at the start.
        SelectObject(HpDC, OldPen)
        DeleteObject(LPHpPen)
        SelectObject(HpDC, LPHpOldFont)
        DeleteObject(LPHpFont1Name)
        DeleteObject(LPHpFont2Name)
        SetTextColor(HpDC, OldTextColor)
        myGraphics.Dispose() : FontSinal.Dispose() : FontJ.Dispose()

    End Sub
    ''' <summary>
    ''' Draws one vertical stick per line in LGeral, height MultV * Intens above the baseline, when
    ''' the Histogram menu item is checked.
    ''' </summary>
    Public Sub DesenhaHistogramaAPI(ByVal HpDC As IntPtr)
        Dim i As Short
        Dim Xcentro, Xesquerdo, Yesquerdo, Ydireito, Xanterior, Yanterior As Single
        Dim LPHpPen, CorPen As Integer
        Dim OldPen As Integer
        Dim PrevPoint As POINTAPI

        CorPen = System.Drawing.ColorTranslator.ToWin32(Color.Black)
        LPHpPen = CreatePen(PS_SOLID, 0, CorPen)
        OldPen = SelectObject(HpDC, LPHpPen)
        Xcentro = CSng((Form1.PictureBox1.Width + 1) / 2 + HorzAdd)
        ' MultV is stored here and read later by DesenhaGauLorAPI, so this routine must run first.
        MultV = Form1.TrackBar2.Value

        Yesquerdo = (Form1.PictureBox1.Height - 20) + VertAdd
        If Form1.HistogramToolStripMenuItem.Checked Then
            For i = 1 To NLinTot
                ' MultH is not set here; it keeps the value left by DesenhaChavesAPI.
                Xesquerdo = Xcentro - (LGeral(i).ChemShift - PicCenterHz) * MultH
                Ydireito = Yesquerdo - MultV * LGeral(i).Intens
                ' Lines whose rounded x matches the previous stick are stacked: e.g. intensities 1
                ' then 2 at MultV 10 reach 10 px and then 30 px above the baseline.
                If Math.Round(Xesquerdo) = Math.Round(Xanterior) Then
                    Xesquerdo = Xanterior
                    Ydireito = Yanterior - (MultV * LGeral(i).Intens)
                End If
                Xanterior = Xesquerdo : Yanterior = Ydireito
                ' Each stick starts at the baseline, so a stacked stick overdraws the one below
                ' it.
                MoveToEx(HpDC, CInt(Xesquerdo), CInt(Yesquerdo), PrevPoint)
                LineTo(HpDC, CInt(Xesquerdo), CInt(Ydireito))
            Next
        End If

        SelectObject(HpDC, OldPen)
        DeleteObject(LPHpPen)
    End Sub
    ''' <summary>
    ''' Plots Ygaulor as the red simulated curve, writes its title with an underline segment, and,
    ''' if ShowPeakLabels, marks each PeakSim peak with a tick and its rounded frequency.
    ''' </summary>
    Public Sub DesenhaGauLorAPI(ByVal HpDC As IntPtr)
        Dim i As Short
        Dim PrevPoint As POINTAPI

        If ShowLorGau = False Then Return

        Dim Xcentro As Short
        Dim Xesquerdo, Xdireito, Yapontap, Yesquerdo As Single
        Dim LPHpPen, CorPen As Integer
        Dim OldPen As Integer
        Dim texto As String
        Dim LPHpFontname, LPHpFont2name, LPHpOldFont As Integer
        Dim CorTexto As Integer
        Dim OldTextColor As Integer


        ' DRAW GAUSSIAN BARS
        CorPen = System.Drawing.ColorTranslator.ToWin32(Color.Red)
        LPHpPen = CreatePen(PS_SOLID, 0, CorPen)
        OldPen = SelectObject(HpDC, LPHpPen)

        ' Escapement and orientation 900 rotate this font 90 degrees, so peak labels read upward.
        LPHpFontname = CreateFont(-13, 0, 900, 900, 500, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        LPHpOldFont = SelectObject(HpDC, LPHpFontname)
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Red)
        OldTextColor = SetTextColor(HpDC, CorTexto)
        '
        Xcentro = CShort((Form1.PictureBox1.Width + 1) / 2 + HorzAdd)
        ' Point i of Ygaulor is drawn at x = Xcentro + 500 - (i - 1), so the 1001 points span 1000
        ' px right to left.
        Yapontap = (Form1.PictureBox1.Height - 20) - (MultV * Ygaulor(1)) + VertAdd
        Xdireito = Xcentro + 500

        ' Each step draws a one-pixel-wide segment from the previous point, e.g. i = 2 goes from
        ' Xcentro+500 to Xcentro+499.
        For i = 2 To 1001
            Yesquerdo = (Form1.PictureBox1.Height - 20) - (MultV * Ygaulor(i)) + VertAdd
            Xesquerdo = Xdireito - 1
            MoveToEx(HpDC, CInt(Xdireito), CInt(Yapontap), PrevPoint)
            LineTo(HpDC, CInt(Xesquerdo), CInt(Yesquerdo))
            Xdireito = Xesquerdo : Yapontap = Yesquerdo
        Next i
        texto = "Simulated Spectrum"
        ' Title uses a separate horizontal bold font, after which the rotated font is selected
        ' again for the peak labels.
        LPHpFont2name = CreateFont(-12, 0, 0, 0, 800, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        SelectObject(HpDC, LPHpFont2name)
        TextOut(HpDC, CInt(20 + HorzAdd), CInt(0 + VertAdd), texto, Len(texto))
        SelectObject(HpDC, LPHpFontname)

        ' Short horizontal segment from x 30 to 125 at y 22 under the title.
        Xdireito = 30 + HorzAdd : Yapontap = 22 + VertAdd : Xesquerdo = 125 + HorzAdd : Yesquerdo = 22 + VertAdd
        MoveToEx(HpDC, CInt(Xdireito), CInt(Yapontap), PrevPoint)
        LineTo(HpDC, CInt(Xesquerdo), CInt(Yesquerdo))

        ' Skips only the labels; the cleanup at ed1 still runs.
        If Not ShowPeakLabels Then GoTo ed1
        SetBkMode(HpDC, TRANSPARENT)
        For i = 1 To Nmax
            ' Hpos is an index into the Ygaulor points, so the same x = Xcentro + 500 - (Hpos - 1)
            ' mapping puts the tick on the curve.
            Xdireito = Xcentro + 500 - PeakSim(i).Hpos + 1
            Xesquerdo = Xdireito
            ' Tick runs from 5 to 15 px above the peak.
            Yapontap = (Form1.PictureBox1.Height - 20) - (MultV * PeakSim(i).Y) - 5 + VertAdd
            Yesquerdo = Yapontap - 10

            MoveToEx(HpDC, CInt(Xdireito), CInt(Yapontap), PrevPoint)
            LineTo(HpDC, CInt(Xesquerdo), CInt(Yesquerdo))
            ' Frequency is rounded to one decimal; the label is shifted 7 px left, or 14 px when
            ' an experimental spectrum is loaded.
            texto = CStr(Math.Round(PeakSim(i).Freq, 1))
            If Not ExpEspLido Then
                TextOut(HpDC, CInt(Xesquerdo - 7), CInt(Yesquerdo - 7), texto, Len(texto))
            Else
                TextOut(HpDC, CInt(Xesquerdo - 14), CInt(Yesquerdo - 7), texto, Len(texto))
            End If
        Next
' Restores pen, text colour and font, and deletes both fonts.
ed1:
        SelectObject(HpDC, OldPen)
        DeleteObject(LPHpPen)

        SetTextColor(HpDC, OldTextColor)

        SelectObject(HpDC, LPHpOldFont)
        DeleteObject(LPHpFontname)
        DeleteObject(LPHpFont2name)
    End Sub
    ''' <summary>
    ''' Draws each experimental point from NXYInic to NXYFin as a small circle, then a dotted legend
    ''' and the title in blue; needs both ExpEspLido and ShowExpSpec.
    ''' </summary>
    Public Sub SoDesenhaExpSpAPI(ByVal HpDC As IntPtr)
        If ExpEspLido = False Then Return
        If ShowExpSpec = False Then Return
        Dim Xesq, Yesq As Single
        Dim i As Integer
        Dim LPHpPen, LPHpOldPen As Integer
        LPHpPen = CreatePen(PS_SOLID, 0, System.Drawing.ColorTranslator.ToWin32(Color.Blue))
        LPHpOldPen = SelectObject(HpDC, LPHpPen)
        ' Same plot centre as the other routines, so experimental and simulated spectra share the
        ' Hz-to-pixel mapping.
        Dim Xcenter As Short = CShort((Form1.PictureBox1.Width + 1) / 2 + HorzAdd)
        For i = NXYInic To NXYFin
            'Calcula as coordenadas dos pontinhos
            Xesq = MultH * (PicCenterHz - Xexp(i)) + Xcenter
            ' Yloc is indexed from 0 at NXYInic and scaled by MultVExp, not MultV.
            Yesq = (Form1.PictureBox1.Height - 20) - (MultVExp * Yloc(i - NXYInic)) + VertAdd

            ' Bounding box of ±2 px around the point.
            Ellipse(HpDC, CInt(Xesq - 2), CInt(Yesq - 2), CInt(Xesq + 2), CInt(Yesq + 2))
        Next
        Yesq = 20 + VertAdd
        ' Legend dots run leftward from Width-47 in 7 px steps, e.g. 753 down to 655 for Width
        ' 800.
        For i = 1 To 15
            Xesq = (Form1.PictureBox1.Width - 40) - i * 7 + HorzAdd
            Ellipse(HpDC, CInt(Xesq - 2), CInt(Yesq - 2), CInt(Xesq + 2), CInt(Yesq + 2))
        Next
        ' Title x is taken from the last legend dot: Width-40-105-20, e.g. 635 for Width 800.
        Dim textloc As String = "Experimental Spectrum"
        Dim LPHpFontname, LPHpOldFont As Integer
        ' Select another font inside device context
        LPHpFontname = CreateFont(-12, 0, 0, 0, 800, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        LPHpOldFont = SelectObject(HpDC, LPHpFontname)
        Dim CorTexto As Integer
        Dim OldTextColor As Integer
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Blue)
        OldTextColor = SetTextColor(HpDC, CorTexto)
        ' Print the string
        TextOut(HpDC, CInt(Xesq - 20), CInt(0 + VertAdd), textloc, Len(textloc))
        ' Old pen and font are reselected before the created ones are deleted, and the text colour
        ' is restored.
        SelectObject(HpDC, LPHpOldPen)
        DeleteObject(LPHpPen)
        SelectObject(HpDC, LPHpOldFont)
        DeleteObject(LPHpFontname)
        SetTextColor(HpDC, OldTextColor)
    End Sub
    ''' <summary>
    ''' Marks each experimental maximum listed in maxexpNum with a tick and a rotated, underlined
    ''' position label, and adds each position to Form1.ListBox1; needs ExpEspLido, ShowExpSpec and
    ''' ShowPeakLabels.
    ''' </summary>
    Public Sub SoMarcaMaximosExpSpAPI(ByVal HpDC As IntPtr)
        If ExpEspLido = False Then Return
        If ShowExpSpec = False Then Return
        If (ShowPeakLabels = False) Then Return
        Dim Xesq, Xmaior, Yesq, Ymaior As Single
        Dim Xcenter As Short
        Dim i As Integer
        ' GDI+ Graphics on Pic1 and the vertical StringFormat are used only to measure the label
        ' length as vertical text.
        Dim myGraphics As Graphics = Graphics.FromImage(Pic1)
        Dim FontMaxPos As New Font("Arial", 9, FontStyle.Underline)
        Dim SFormat As New StringFormat()
        SFormat.FormatFlags = StringFormatFlags.DirectionVertical
        Dim mainLayRange As New SizeF(100, 200)
        Dim mainLay As New SizeF()
        Dim LPHpFontname, LPHpOldFont As Integer
        ' Escapement -900 rotates the label by -90 degrees; weight 800 is bold and the underline
        ' flag is set.
        LPHpFontname = CreateFont(-13, 0, -900, -900, 800, 0, -1, 0, 0, 0, 0, 0, 0, "Arial")
        LPHpOldFont = SelectObject(HpDC, LPHpFontname)
        Dim CorTexto As Integer
        Dim OldTextColor As Integer
        CorTexto = System.Drawing.ColorTranslator.ToWin32(Color.Blue)
        OldTextColor = SetTextColor(HpDC, CorTexto)
        Dim LPHpPen, LPHpOldPen As Integer
        LPHpPen = CreatePen(PS_SOLID, 0, System.Drawing.ColorTranslator.ToWin32(Color.Blue))
        LPHpOldPen = SelectObject(HpDC, LPHpPen)
        Xcenter = CShort((Form1.PictureBox1.Width + 1) / 2 + HorzAdd)

        Dim strMaxPos As String
        Dim PrevPoint As POINTAPI
        For i = 1 To NMaxExpLoc
            ' Items are appended, so each call adds NMaxExpLoc more entries to the list box.
            Form1.ListBox1.Items.Add(Xexp(maxexpNum(i)))
            Xmaior = MultH * (PicCenterHz - Xexp(maxexpNum(i))) + Xcenter
            ' Same point mapping as SoDesenhaExpSpAPI, raised 10 px; the tick then rises another
            ' 10 px.
            Ymaior = (Form1.PictureBox1.Height - 20) - (MultVExp * Yloc(maxexpNum(i) - NXYInic)) - 10 + VertAdd

            MoveToEx(HpDC, CInt(Xmaior), CInt(Ymaior), PrevPoint)
            LineTo(HpDC, CInt(Xmaior), CInt(Ymaior - 10))
            strMaxPos = CStr(Math.Round(Xexp(maxexpNum(i)), 1))
            ' For vertical text, mainLay.Height is the length of the string along the line.
            mainLay = myGraphics.MeasureString(strMaxPos, FontMaxPos, mainLayRange, SFormat)
            Xesq = Xmaior + 17
            ' Label starts 17 px right of the tick, and its y is moved up by 15 px plus the
            ' measured length.
            Yesq = Ymaior - 15 - mainLay.Height
            TextOut(HpDC, CInt(Xesq), CInt(Yesq), strMaxPos, Len(strMaxPos))
        Next

        ' GDI+ objects are disposed before the GDI pen and font are released.
        myGraphics.Dispose() : FontMaxPos.Dispose() : SFormat.Dispose()

        SelectObject(HpDC, LPHpOldPen)
        DeleteObject(LPHpPen)
        SetTextColor(HpDC, OldTextColor)

        SelectObject(HpDC, LPHpOldFont)
        DeleteObject(LPHpFontname)
    End Sub
    ''' <summary>
    ''' Draws the header and footer texts and the blue frame with a thickened right and bottom edge;
    ''' it reads VertAdd, so it must run after LinhaBaseAPI.
    ''' </summary>
    Public Sub MolduraAPI(ByVal HpDC As IntPtr)
        Dim texto As String
        Dim LPHpFontname, LPHpFont2name, LPHpOldFont As Integer

        ' MARCA A FONTE DO TITULO
        LPHpFontname = CreateFont(-13, 0, 0, 0, 600, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        LPHpOldFont = SelectObject(HpDC, LPHpFontname)
        ' COLOCA O TITULO NO FUNDO DA FIGURA
        texto = Form1.LabelTitle.Text
        ' Title keeps the same horizontal offset from the picture that LabelTitle has on the form.
        Dim Xreferencia As Single = Form1.LabelTitle.Left - Form1.PictureBox1.Left + 1
        Dim Yreferencia As Single = 3
        ' Text colour is not set here, so it uses the DC's current colour, which the earlier
        ' routines restored after their own changes.
        TextOut(HpDC, CInt(Xreferencia), CInt(Yreferencia), texto, Len(texto))
        texto = "Example Institute - Chemistry Lab"
        Xreferencia = Form1.PictureBox1.Width - 250
        TextOut(HpDC, CInt(Xreferencia), 3, texto, Len(texto))
        texto = "FOMSC3_2010 - First Order Multiplet Simulator/Checker"
        ' Footer row sits 3 px below the picture height plus VertAdd.
        Yreferencia = Form1.PictureBox1.Height + VertAdd + 3
        TextOut(HpDC, 3, CInt(Yreferencia), texto, Len(texto))
        ' MARCA A FONTE
        ' Marca a 2ª font
        LPHpFont2name = CreateFont(-10, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        SelectObject(HpDC, LPHpFont2name)
        texto = "Width at half height = " & Form1.Label8.Text
        TextOut(HpDC, 3, 3, texto, Len(texto))
        texto = "Simulated Spectrum Line Shape: " & Form1.Label5.Text & " Gaussian + " & Form1.Label6.Text & " Lorentzian"
        Xreferencia = Form1.PictureBox1.Width - 350
        TextOut(HpDC, CInt(Xreferencia), CInt(Yreferencia), texto, Len(texto))
        ' Draw box around Gauss-Lor graph
        Dim LPHpPen, CorPen As Integer
        Dim OldPen As Integer
        Dim PrevPoint As POINTAPI
        Dim X1, X2, Y1, Y2 As Single
        CorPen = System.Drawing.ColorTranslator.ToWin32(Color.Blue)
        LPHpPen = CreatePen(PS_SOLID, 0, CorPen)
        OldPen = SelectObject(HpDC, LPHpPen)
        ' Draws lines across picturebox which will serve as permanent boundries.
        X1 = 0 : Y1 = 0
        ' Outer rectangle from (0,0) to (Width, Height+52) is drawn as one connected path.
        MoveToEx(HpDC, CInt(X1), CInt(Y1), PrevPoint)
        X2 = Form1.PictureBox1.Width
        Y2 = 0
        LineTo(HpDC, CInt(X2), CInt(Y2))
        ' Draws line straight down
        Y2 = Form1.PictureBox1.Height + 27 + 25
        LineTo(HpDC, CInt(X2), CInt(Y2))
        X2 = 0
        LineTo(HpDC, CInt(X2), CInt(Y2))
        Y2 = 0
        LineTo(HpDC, CInt(X2), CInt(Y2))

        ' Draw lines around the picture
        X1 = Form1.PictureBox1.Width + 1 : Y1 = 1
        ' Three more lines at +1, +2 and +3 px along the right and bottom edges make those edges
        ' look thicker; the last one, at Height+55, matches the +30+25 margin of the metafile.
        MoveToEx(HpDC, CInt(X1), CInt(Y1), PrevPoint)
        X2 = X1 : Y2 = Form1.PictureBox1.Height + 28 + 25
        LineTo(HpDC, CInt(X2), CInt(Y2))
        LineTo(HpDC, 1, CInt(Y2))

        X1 = Form1.PictureBox1.Width + 2 : Y1 = 2
        MoveToEx(HpDC, CInt(X1), CInt(Y1), PrevPoint)
        X2 = X1 : Y2 = Form1.PictureBox1.Height + 29 + 25
        LineTo(HpDC, CInt(X2), CInt(Y2))
        LineTo(HpDC, 2, CInt(Y2))

        X1 = Form1.PictureBox1.Width + 3 : Y1 = 3
        MoveToEx(HpDC, CInt(X1), CInt(Y1), PrevPoint)
        X2 = Form1.PictureBox1.Width + 3 : Y2 = Form1.PictureBox1.Height + 30 + 25
        LineTo(HpDC, CInt(X2), CInt(Y2))
        LineTo(HpDC, 3, CInt(Y2))
        ' Line at y 25 separates the header band; while copying, the plot starts below it because
        ' VertAdd is 26.
        X1 = 0 : Y1 = 25
        MoveToEx(HpDC, CInt(X1), CInt(Y1), PrevPoint)
        LineTo(HpDC, CInt(Form1.PictureBox1.Width), CInt(Y1))
        ' Pen is restored, then the original font is reselected before both created fonts are
        ' deleted.
        SelectObject(HpDC, OldPen)
        DeleteObject(LPHpPen)
        SelectObject(HpDC, LPHpOldFont)
        DeleteObject(LPHpFont2name)
        DeleteObject(LPHpFontname)

    End Sub
    ''' <summary>
    ''' Records one full drawing pass into an enhanced metafile sized to the picture plus its frame
    ''' margins, then gives the metafile handle to Form1.CopyClip.
    ''' </summary>
    Public Sub MetaFileCreation()
        Dim XScaling, YScaling As Single
        Dim pRet As Integer
        ' Screen DC supplies the device metrics and serves as the reference DC for the metafile.
        Dim DC_Screen As Integer = GetDC(IntPtr.Zero)
        Dim HorzRes, VertRes, HorzSize, VertSize As Integer
        Dim LogPixelsX, LogPixelsY As Integer

        ' Resolution in pixels and physical size in millimetres; together they give the
        ' pixels-per-millimetre ratio used for the viewport.
        HorzRes = GetDeviceCaps(DC_Screen, 8)        ' HORZRES
        VertRes = GetDeviceCaps(DC_Screen, 10)       ' VERTRES
        HorzSize = GetDeviceCaps(DC_Screen, 4)         ' HORZSIZE
        VertSize = GetDeviceCaps(DC_Screen, 6)         ' VERTSIZE
        LogPixelsX = GetDeviceCaps(DC_Screen, 88) ' LOGPIXELSX
        LogPixelsY = GetDeviceCaps(DC_Screen, 90) ' LOGPIXELSY

        ' Calculate X & Y Scaling Factor of Metafile
        XScaling = (Form1.PictureBox1.ClientRectangle.Width + 3) / LogPixelsX
        ' Picture size in inches: client size plus the frame margins MolduraAPI draws (3 px right,
        ' 30+25 px bottom), divided by the dots per inch; e.g. 800 px at 96 dpi gives 803/96 ≈
        ' 8.36.
        YScaling = (Form1.PictureBox1.ClientRectangle.Height + 30 + 25) / LogPixelsY

        ' Create the Metafile
        Dim Buffer_Rect As RECT
        ' CreateEnhMetaFile takes its frame in hundredths of a millimetre, and 2540 converts
        ' inches to that unit, e.g. 8.36 in becomes about 21240.
        SetRect(Buffer_Rect, 0, 0, CInt(XScaling * 2540), CInt(YScaling * 2540))
        ' Returns a DC that records drawing calls, or 0 on failure.
        pRet = CreateEnhMetaFile(DC_Screen, FilNam, Buffer_Rect, 0)

        ' Assess metafile was created and draw on to it
        If pRet Then
            ' Set metafile draw mapping mode
            SetMapMode(pRet, 8)
            ' Set metafile windows scaling factors
            SetWindowExtEx(pRet, XScaling * LogPixelsX, YScaling * LogPixelsY, Nothing)
            ' Set metafile viewport scaling factors
            SetViewportExtEx(pRet, CInt(XScaling * 25.4 * HorzRes / HorzSize), CInt(YScaling * 25.4 * VertRes / VertSize), Nothing)
            ' Draw on to the metafile
            Copiando = True
            ' Copiando makes LinhaBaseAPI skip clearing the bitmap and set the copy offsets, which
            ' must happen before the other routines read HorzAdd and VertAdd.
            Call LinhaBaseAPI(pRet)
            Call DesenhaChavesAPI(pRet)
            Call DesenhaHistogramaAPI(pRet)
            Call SoDesenhaExpSpAPI(pRet)
            Call SoMarcaMaximosExpSpAPI(pRet)
            Call DesenhaGauLorAPI(pRet)
            Call MolduraAPI(pRet)

        Else
            ' Shown when no metafile DC could be created; the close, clipboard and release steps
            ' below still run.
            MsgBox("NECA DE PITIBIRIBA")
        End If

        ' Close Handle to Metafile
        Dim LPHFile As Integer
        ' Closing the recording DC returns the handle of the finished metafile.
        LPHFile = CloseEnhMetaFile(pRet)

        ' Copy Metafile to the Clipboard, which owns the handle from then on
        Form1.CopyClip(LPHFile)

        ' Release the screen DC
        ReleaseDC(IntPtr.Zero, DC_Screen)

        ' Cleared so the next screen redraw goes back to zero offsets and clears the bitmap.
        Copiando = False

    End Sub

End Module
