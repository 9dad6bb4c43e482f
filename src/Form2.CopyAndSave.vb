Option Strict Off
Option Explicit On
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Sub MetaFileCreationSpec()

        Dim WindowExtX As Single ' metafile frame width, in inches
        Dim WindowExtY As Single ' metafile metafile frame height, in inches
        Dim DC As Integer ' screen device context
        Dim hMF As Integer
        Dim hEmf As Integer
        Dim hNewEMF As IntPtr
        Dim r As RECT
        Dim Tamanho As System.Drawing.Size


        'Calculate dimensions of the metafile to make 1:1 aspect ratio.
        DC = GetDC(0)


        Dim HorzSize As Integer
        Dim VertSize As Integer
        Dim HorzRes As Integer
        Dim VertRes As Integer
        Dim LogPixelsX As Integer
        Dim LogPixelsY As Integer
        HorzRes = GetDeviceCaps(DC, 8) ' size in px
        VertRes = GetDeviceCaps(DC, 10) ' size in px
        HorzSize = GetDeviceCaps(DC, 4) ' size in mm
        VertSize = GetDeviceCaps(DC, 6) ' size in mm
        LogPixelsX = GetDeviceCaps(DC, 88) ' px per logical inch
        LogPixelsY = GetDeviceCaps(DC, 90) ' px per logical inch


        'valor base: 1 pol -> 96 px ; 96 px -> 1 pol .

        WindowExtX = (PictureBox1.ClientRectangle.Width + 2) / LogPixelsX

        ' The extra 3 px in height and 2 px in width make room for the shadow lines Moldura draws
        ' past the bottom and right edges.
        WindowExtY = (PictureBox1.ClientRectangle.Height +
                      PictureBox2.ClientRectangle.Height + Panel3.Height + 3) / LogPixelsY

        ' CreateEnhMetaFile takes the frame in 0.01 mm, so inches are multiplied by 2540. For
        ' example, a 958 px wide chart at 96 px per inch gives (958 + 2) / 96 = 10 inches, or
        ' 25400.
        SetRect(r, 0, 0, WindowExtX * 2540, WindowExtY * 2540)

        hMF = CreateEnhMetaFile(DC, FilNam2, r, 0)
        If hMF <> 0 Then

            ' Mode 8 is MM_ANISOTROPIC. The window and viewport extents set next define the
            ' scaling, and each axis is scaled on its own.
            SetMapMode(hMF, 8)

            ' The window extent equals the chart size in screen pixels, so the drawing routines
            ' can keep using form pixel coordinates.
            SetWindowExtEx(hMF, WindowExtX * LogPixelsX, WindowExtY * LogPixelsY, Tamanho)

            ' The viewport extent turns inches into device pixels from the physical screen size
            ' (25.4 mm per inch times pixels per mm).
            SetViewportExtEx(hMF, WindowExtX * 25.4 * HorzRes / HorzSize,
                                WindowExtY * 25.4 * VertRes / VertSize, Tamanho)

            ' draw using GDI calls

            'Escreve as figuras no metaarquivo

            'Flag para informar que estamos copiando o grafico.
            'Esta sub e usada para exportar o grafico para outros softwares
            'em modo vetorial

            Copiando = True

            ' Copiando stays True for the whole drawing pass and is reset only after the clipboard
            ' work.
            GrafMesmoWnd(hMF, PictureBox2.ClientRectangle.Height, PictureBox1)

            Moldura(hMF)

        Else
            MsgBox("NECA DE PITIBIRIBA")
        End If

        hEmf = CloseEnhMetaFile(hMF) 'Close the metafile

        'Copy the metafile to the clipboard, supplying owner window handle.
        'Note: Handle of owner window is needed so clipboard can be cleared
        'when program terminates.
        If hEmf <> 0 Then
            OpenClipboard(Me.Handle)
            ' EmptyClipboard makes this window the clipboard owner; SetClipboardData needs that.
            EmptyClipboard()

            hNewEMF = SetClipboardData(CF_ENHMETAFILE, hEmf)
            CloseClipboard()
        End If

        'Once on the clipboard the metafile belongs to the system; only one it refused is deleted here.
        If hNewEMF = IntPtr.Zero Then DeleteEnhMetaFile(hEmf)

        'Frees the display context acquired by the GetDC function.
        ReleaseDC(0, DC)

        Copiando = False

    End Sub

    ''' <summary>
    ''' Draws the chart frame, a separator line and a three pixel shadow into the metafile, then
    ''' writes the axis labels with GDI fonts.
    ''' </summary>
    Sub Moldura(ByRef HpDC As Integer)

        Dim hPen, hOPen As Integer 'Conta refrencias a Pen ( Para desaloca-la )
        Dim PrevPoint As POINTAPI


        Dim hFont As Integer, hOFont As Integer
        Dim hFont1 As Integer
        Dim hFont2 As Integer

        Dim msg As String

        Dim PontoInicX As Integer

        Dim PontoInicY As Integer

        Dim PontoFinalY As Integer
        Dim LimAlfa As Integer
        Dim TopTex2 As Integer


        LimAlfa = PictureBox1.ClientRectangle.Width

        TopTex2 = PictureBox1.ClientRectangle.Height

        PontoFinalY = TopTex2 + PictureBox2.ClientRectangle.Height + Panel3.ClientRectangle.Height

        ' TopTex2 is reused here as the height of the separator line.
        TopTex2 = Panel3.ClientRectangle.Height


        hPen = CreatePen(PS_SOLID, 0, System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Black))

        'seleciono as configuracoes da caneta: Linha continua, 0 px , preta

        'limpo o canal 1 : HpDC, seleciono a caneta
        hOPen = SelectObject(HpDC, hPen)
        MoveToEx(HpDC, 0, 0, PrevPoint)

        LineTo(HpDC, LimAlfa, 0)
        LineTo(HpDC, LimAlfa, PontoFinalY)
        LineTo(HpDC, 0, PontoFinalY)
        LineTo(HpDC, 0, 0)

        MoveToEx(HpDC, 0, TopTex2, PrevPoint)

        LineTo(HpDC, LimAlfa, TopTex2)

        ' The shadow lines are offset 1 to 3 px right and down. MetaFileCreationSpec sizes the
        ' frame to include them.
        MoveToEx(HpDC, 1, PontoFinalY + 1, PrevPoint)

        LineTo(HpDC, LimAlfa + 1, PontoFinalY + 1) 'desenho aqui!
        LineTo(HpDC, LimAlfa + 1, 1) 'desenho aqui!

        LineTo(HpDC, LimAlfa + 2, 2)
        LineTo(HpDC, LimAlfa + 2, PontoFinalY + 2)
        LineTo(HpDC, 2, PontoFinalY + 2)

        LineTo(HpDC, 3, PontoFinalY + 3)
        LineTo(HpDC, LimAlfa + 2, PontoFinalY + 3)

        ' The old pen is selected back first, because a GDI object must not be deleted while it is
        ' selected.
        SelectObject(HpDC, hOPen)

        DeleteObject(hPen)


        ' In the Symbol font "d" shows as the Greek delta, giving the label "δ (ppm)". A negative
        ' height sets the character height.
        hFont1 = CreateFont(-12, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Symbol")

        hOFont = SelectObject(HpDC, hFont1)

        msg = "d"
        ' The label's position is shifted into chart coordinates by subtracting PictureBox2.Left.
        PontoInicX = Label16.Left - (PictureBox2.Left)

        PontoInicY = Label16.Top + 5

        TextOut(HpDC, PontoInicX, PontoInicY, msg, Len(msg))

        hFont = CreateFont(-12, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Times New Roman")

        SelectObject(HpDC, hFont)

        msg = "(ppm)"

        ' 10 px to the right of the delta, in the same row.
        TextOut(HpDC, PontoInicX + 10, PontoInicY, msg, Len(msg))


        msg = Label5.Text

        PontoInicX = Label5.Left

        PontoInicY = Label5.Top

        TextOut(HpDC, PontoInicX, PontoInicY, msg, Len(msg))

        hFont2 = CreateFont(-13, 0, 0, 0, 900, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")

        SelectObject(HpDC, hFont2)

        msg = Label10.Text

        PontoInicX = Label10.Left

        PontoInicY = Label10.Top

        TextOut(HpDC, PontoInicX, PontoInicY, msg, Len(msg))

        ' All three fonts are created by this method. The original font is restored before they
        ' are deleted.
        SelectObject(HpDC, hOFont)   ' selects old font

        DeleteObject(hFont)
        DeleteObject(hFont1)
        DeleteObject(hFont2)

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        CopyToolStripMenuItem_Click(CopyToolStripMenuItem, New System.EventArgs())
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Return Then

            Call Grafico()

        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        ' OpenMode.Output overwrites any existing file. Only Ygraf(1) to Ygraf(NPont) are written,
        ' one per line, so a count of zero leaves the file empty.
        FileOpen(1, SaveFileDialog1.FileName, OpenMode.Output)

        Dim Apont As Integer

        For Apont = 1 To NPont
            Print(1, Ygraf(Apont) & vbCrLf)
        Next
        FileClose(1)

    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ToolStripMenuItem2_Click(ToolStripMenuItem2, New System.EventArgs())
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        SaveFileDialog1.Filter = "Text Files|*.txt|All Files|*.*"
        SaveFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
        SaveFileDialog1.FileName = "File1.txt"
        ' The file is written only in the FileOk handler, so cancelling the dialog writes nothing.
        SaveFileDialog1.ShowDialog()
    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        ToolStripMenuItem1_Click(ToolStripMenuItem1, New System.EventArgs())
    End Sub
End Class
