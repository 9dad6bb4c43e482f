Imports System.Drawing.Drawing2D
Module Module1

	'aqui declara achar linhas -------------------------------
	Public NJ(4) As Short, ChemShiftH(4) As Single, J(4, 10) As Single, NameH(4) As String, NH As Short, NLinH(4) As Short, NLinTot As Short, SomaJH(4) As Single, LinJ(4, 10, 1024) As Single	'NameH As String NÃO deve ser inicializado
	Public LGeral() As Linha
	Public FilNam As String = My.Application.Info.DirectoryPath + "\CurPic.emf"
	Public FilNam2 As String = My.Application.Info.DirectoryPath + "\CurPic2.emf"
	Public FilNam3 As String = My.Application.Info.DirectoryPath + "\SvClipMF.emf"
	Public FilNamSF As String = My.Application.Info.DirectoryPath + "\SvClipMFSF.emf"

	Public TituloEsp As String, PicCenterHz As Double, LeftMostHz As Double, RightMostHz As Double, Altura As Short, AltCasinha As Short, Pic1 As System.Drawing.Bitmap, HOrd(4) As Short, MultH As Double, MultV As Double, MultVExp As Double, Lmeio As Double, GauLorRatio As Double, SoAPI As Boolean, Nmax As Short, PeakSim() As PeakMaximum
	Public ShowLabelJ As Boolean, ShowSplitDiagram As Boolean, ShowLorGau As Boolean, ShowPeakLabels As Boolean, ShowExpSpec As Boolean, LabelJForced As Boolean, ReadWithAcqus As Boolean
	Public OpenOpt As Short, NotOpen As Boolean '1-AllNew, Apenas os usados depois do algorítmo de achar as linhas.
	Public DecSep As String, WrongDecSep As String 'separador de decimais do meio e deste invertido
	''' <summary>
	''' Indexes 1 to 1001 hold one point per pixel of the 1000 px window centred in the picture.
	''' </summary>
	Public Ygau(1001) As Double, Ylor(1001) As Double, Ygaulor(1001) As Double 'ysim gauss, ysim lorentz, ysim gaulor - simulados>>>>Muito dado pilhas
	'Importar espectro exp
	Public NPontExp As Integer, Yexp() As Integer, Xexp() As Double, YexpMax As Integer, YsimMax As Double, AhExp As Double
	Public NMultRelMaxExp As Short, MultRelMaxExp(500) As Single, NMaxExp As Short, MaxExp(500) As Single, NMultRelMaxExp_Save As Short
	Public XexpMaxTrac(500) As Object, YexpMaxTrac(500) As Object, maxexpNum(40) As Integer, ExpSpCol As String, ExpEspLido As Boolean, FirstExpPoint As Integer, FirstExpPointMV As Integer, LastExpPoint As Integer, LastExpPointMV As Integer
	
	'Analisar espectro
	Public HexpMaxTrac As Double  'é a altura sozinha.(Diferente do AhExp)
	Public XnmrHz() As Double   'Vetor com as freqüência dos pontos, X no NMR só conheço a frequência
	Public Ygraf() As Integer   'Vetor com os pontos em altura
	Public RefWidth As Integer   'Largura da área com a referência da concentração
	Public HzPerPoint As Double   'Constante conversor de Hz para Ponto
	Public NPont As Integer  'Número de pontos
	Public NXYInic As Integer  'Número de ponto que começa a área de interesse
	Public NXYFin As Integer   'Número de ponto que termina a área de interesse
	Public RatioX As Double   'Fator de resolução na horizontal
	Public Yloc() As Double    ' Espectro experimental em y em pontos ajustado (com graus de liberdade para coincidir com o espectro calculado)
	Public NMaxExpLoc As Short   'Número de máximos relativos do espectro exp
	Public aq As Single  'Acq Time
	Public Reference As String  'Referência
	Public RefValue As Single   'Concentração Real da Referência
	Public NRefs As Short   'Número de referências
	Public RefList(10) As String   'Lista de referências
	Public RefValList(10) As Single   'Lista dos valores correspondentes a referência
	Public RefValListStr(10) As String   'Lista dos valores correspondentes a referência
	Public NoAdjust As Boolean	  'Se eu declarar explicitamente, a variável é tipo boleano, sem precisar chutar valores com o if
	Public AutoAdjust As Boolean	  'Se eu declarar explicitamente, a variável é tipo boleano, sem precisar chutar valores com o if
	Public ShowOpDialog As Boolean
	Public IsApply As Boolean
	Public Max As Boolean
	Public rectAreaClip As RECT
	Public HandleFil As Integer, Mylpemh As ENHMETAHEADER
	Public BlackWhite As Boolean, BWMeta As Boolean
	Public Declare Function SetRect Lib "user32" (ByRef lpRect As RECT, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
	Public Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As Integer
	Public Declare Function FillRect Lib "user32" (ByVal hdc As IntPtr, ByRef lpRect As RECT, ByVal hBrush As Integer) As Integer
	Public Declare Function Ellipse Lib "gdi32" (ByVal hdc As IntPtr, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
	Public Declare Function SetPixel Lib "gdi32" (ByVal hdc As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal crColor As Integer) As Integer
	Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
	Public Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer
	Public Declare Function SetMapMode Lib "gdi32" (ByVal hdc As IntPtr, ByVal nMapMode As Integer) As Integer
	Public Declare Function CloseEnhMetaFile Lib "gdi32" (ByVal hdc As IntPtr) As Integer
	Public Declare Function CreateEnhMetaFile Lib "gdi32" Alias "CreateEnhMetaFileA" (ByVal hdcRef As IntPtr, ByVal lpFileName As String, ByRef lpRect As RECT, ByVal lpDescription As String) As Integer
	Public Declare Function DeleteEnhMetaFile Lib "gdi32" (ByVal hemf As Integer) As Integer
	''' <summary>
	''' Passed by reference to GetEnhMetaFileHeader, so field order and sizes must match the Win32
	''' layout.
	''' </summary>
	Public Structure ENHMETAHEADER
		Dim iType As Integer         ' Record type EMR_HEADER 
		Dim nSize As Integer         ' Size of the header record 
		Dim rclBounds As RECTL       ' Inclusive picture frame 
		Dim rclFrame As RECTL        ' Inclusive picture frame 
		Dim dSignature As Integer    ' Signature.  Must be ENHMETA_SIGNATURE. 
		Dim nVersion As Integer      ' Version number 
		Dim NBytes As Integer        ' Size of the metafile in bytes 
		Dim nRecords As Integer      ' Number of records in the metafile 
		Dim nHandles As Short        ' Number of handles in the handle table  '  Handle index zero 
		Dim sReserved As Short       ' Reserved.  Must be zero. 
		Dim nDescription As Integer  ' Number of chars in the unicode desc string   '  This is 0 if there is no description string 
		Dim offDescription As Integer ' Offset to the metafile description record. 
		Dim nPalEntries As Integer   ' Number of entries in the metafile palette. 
		Dim szlDevice As SIZEL       ' Size of the reference device in pels 
		Dim szlMillimeters As SIZEL  ' Size of the reference device in millimeters 
	End Structure
	''' <summary>
	''' Field order Left, Top, Right, Bottom must match the Win32 RECT these declarations marshal;
	''' renaming fields is harmless, reordering is not.
	''' </summary>
	Public Structure RECT
		Dim Left As Integer
		Dim Top As Integer
		Dim Right As Integer
		Dim Bottom As Integer
	End Structure
	Public Structure RECTL
		Dim Left As Integer
		Dim Top As Integer
		Dim Right As Integer
		Dim Bottom As Integer
	End Structure
	Public Structure SIZEL
		Dim cx As Integer
		Dim cy As Integer
	End Structure
	Public Const CF_ENHMETAFILE As Short = 14
	Public HorzAdd As Single, VertAdd As Single
	Public Declare Function OpenClipboard Lib "user32" (ByVal hwnd As IntPtr) As Integer
	Public Declare Function CountClipboardFormats Lib "user32" () As Integer
	Public Declare Function EnumClipboardFormats Lib "user32" (ByVal wFormat As Integer) As Integer
	Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
	Public Declare Function GetEnhMetaFile Lib "gdi32" Alias "GetEnhMetaFileA" (ByVal lpszMetaFile As String) As Integer
	Public Declare Function GetEnhMetaFileHeader Lib "gdi32" (ByVal hemf As Integer, ByVal cbBuffer As Integer, ByRef lpemh As ENHMETAHEADER) As Integer
	Public Declare Function PlayEnhMetaFile Lib "gdi32" (ByVal hdc As IntPtr, ByVal hemf As Integer, ByRef lpRect As RECT) As Integer
	Public Declare Function CloseClipboard Lib "user32" () As Integer
	Public Declare Function CopyEnhMetaFile Lib "gdi32" Alias "CopyEnhMetaFileA" (ByVal hemfSrc As Integer, ByVal lpszFile As String) As Integer
	Public Structure COORD
		Dim X As Short
		Dim Y As Short
	End Structure
	
	Public Declare Function FillConsoleOutputCharacter Lib "kernel32" Alias "FillConsoleOutputCharacterA" (ByVal hConsoleOutput As Integer, ByVal cCharacter As Byte, ByVal nLength As Integer, ByRef dwWriteCoord As COORD, ByRef lpNumberOfCharsWritten As Integer) As Integer
	Public ComFormula, ComFormulaSF As Boolean
	Public AddrFormula, AddrFormulaSF As String
	Public DisplExample, DisplExampleSF As Boolean
	Public Copiando As Boolean
	Public OpenTutti As Boolean
	Public Structure PeakMaximum
		Dim Y As Single
		Dim Hpos As Short
		Dim Freq As Single
	End Structure
	Public Structure CSHOrd
		Dim ChemShift As Single
		Dim Ordem As Integer
	End Structure
	Public Structure Linha
		Dim H As Short
		Dim J As Short
		Dim LeftRight As String
		Dim ChemShift As Single
		Dim Intens As Single
	End Structure
	Sub OrdH() 'ordena núcleos e HOrd
		Dim I As Short, J As Short, ATu As Integer, CSHOrd(4) As CSHOrd, CSHOrdTemp As CSHOrd
		' When labels are forced, HOrd keeps whatever it already held and the list box is not
		' refreshed.
		If LabelJForced Then
			Exit Sub
		End If
		For I = 1 To 4
			CSHOrd(I).ChemShift = ChemShiftH(I)
			CSHOrd(I).Ordem = I
		Next
		'aqui ordena os núcleos
		For I = 1 To 3
			For ATu = I + 1 To 4
				' Swaps when the later shift is larger, giving descending order; all four slots
				' are sorted, including those beyond NH.
				If CSHOrd(I).ChemShift < CSHOrd(ATu).ChemShift Then
					CSHOrdTemp = CSHOrd(I)
					CSHOrd(I) = CSHOrd(ATu)
					CSHOrd(ATu) = CSHOrdTemp
				End If
			Next
		Next
		Form1.ListBox1.Items.Clear()

		'aqui passa para HOrd
		For I = 1 To 4
			' HOrd is indexed by nucleus and holds its rank by descending shift; rank 1 is the
			' largest shift, which is drawn furthest left.
			HOrd(CSHOrd(I).Ordem) = I
		Next
		For I = 1 To 4
			If I > NH Then HOrd(I) = 0
		Next

		' With two or three nuclei the lowest-ranked one is renumbered 4, so LabelJ treats the
		' last used nucleus as the rightmost and puts its J labels on the right; codes 2 and 3 get
		' centred labels.
		If NH = 2 Then
			For I = 1 To 4
				If HOrd(I) = 2 Then HOrd(I) = 4
			Next
		ElseIf NH = 3 Then
			For I = 1 To 4
				If HOrd(I) = 3 Then HOrd(I) = 4
			Next
		End If

		For I = 1 To 4
			Form1.ListBox1.Items.Add("HOrd(" + CStr(I) + ") = " + CStr(HOrd(I)))
		Next
	End Sub


	Sub AcharNumLinhas()
		Dim H As Short, CS As Single, I As Short
		NLinTot = 0
		CS = 0
		For H = 1 To NH
			' Each coupling doubles the lines, e.g. NJ = 3 gives 8; the last bound of LinJ, 1024,
			' allows up to NJ = 10, also the limit of the second index of J.
			NLinH(H) = (2 ^ NJ(H))
			NLinTot = NLinTot + NLinH(H)
			CS = CS + ChemShiftH(H)
			SomaJH(H) = 0
			For I = 1 To NJ(H)
				SomaJH(H) = SomaJH(H) + J(H, I)
			Next
		Next
		' PicCenterHz is the mean of the used shifts and is the Hz value drawn at the picture's
		' centre by every plotting routine.
		PicCenterHz = CS / NH
	End Sub

	Sub AcharLinhas() 'então, os núcleos de H que eu tenho ta na variável NH, pode ter até 4 núcleos isoquímicos, os deslocamentos químicos seguem namesma ordem que os numeors de H no ClassCSJ.vb 
		Dim H As Short, I As Short, MeiaLinha As Short, ContMeiaLinha As Short, ContLin As Short, A As Short
		' LGeral is filled from index 1 and needs NLinTot from AcharNumLinhas: one line per
		' uncoupled nucleus and 2^NJ per coupled one, matching NLinH.
		ReDim LGeral(NLinTot)
		ContLin = 0
		'Aqui começa o negócio de JJJ

		For H = 1 To NH
			LinJ(H, 0, 1) = ChemShiftH(H)
			If NJ(H) = 0 Then
				ContLin = ContLin + 1
				LGeral(ContLin).ChemShift = ChemShiftH(H)
				LGeral(ContLin).H = H
				LGeral(ContLin).J = 0
				LGeral(ContLin).Intens = 1
			End If
			For I = 1 To NJ(H)
				For MeiaLinha = 1 To (2 ^ (I - 1))
					LinJ(H, I, (2 * MeiaLinha) - 1) = LinJ(H, I - 1, MeiaLinha) - (J(H, I) / 2)
					LinJ(H, I, (2 * MeiaLinha)) = LinJ(H, I - 1, MeiaLinha) + (J(H, I) / 2)
					If I = NJ(H) Then
						ContLin = ContLin + 1
						LGeral(ContLin).ChemShift = LinJ(H, I, (2 * MeiaLinha) - 1)
						LGeral(ContLin).H = H
						LGeral(ContLin).J = I
						' Every final line of a nucleus with NJ couplings weighs 1 / 2^NJ, so its
						' lines always sum to 1, the same total as an uncoupled singlet.
						LGeral(ContLin).Intens = 1 / (2 ^ I)
						LGeral(ContLin).LeftRight = "L"
						ContLin = ContLin + 1
						LGeral(ContLin).ChemShift = LinJ(H, I, (2 * MeiaLinha))
						LGeral(ContLin).H = H
						LGeral(ContLin).J = I
						LGeral(ContLin).Intens = 1 / (2 ^ I)
						LGeral(ContLin).LeftRight = "D"
					End If
				Next
			Next
		Next

	End Sub
	Sub OrdenarLinhasGerais() 'Aki que a coisa vai virar, vou ordenar pelo desloc. químico
		Dim I As Short, Ch As Short, Ch2 As Short, Temp As Linha, J As Short
		'LGeral estão todas as linhas.
		For Ch = 1 To (NLinTot - 1)
			For Ch2 = (Ch + 1) To NLinTot
				If LGeral(Ch2).ChemShift < LGeral(Ch).ChemShift Then 'Ordena, aí o peak maximum é antes
					Temp = LGeral(Ch2)
					LGeral(Ch2) = LGeral(Ch)
					LGeral(Ch) = Temp
				End If
			Next
		Next
		For Ch = 1 To NLinTot - 1
			For Ch2 = (Ch + 1) To NLinTot
				' The For bound was read before any merge, so Ch2 past the shortened NLinTot is skipped.
				If Ch2 <= NLinTot AndAlso LGeral(Ch2).ChemShift = LGeral(Ch).ChemShift Then 'para linhas que vão estar sobrepostas
					LGeral(Ch).Intens = LGeral(Ch).Intens + LGeral(Ch2).Intens
					For J = Ch2 To NLinTot - 1 ' Empurrando linhas
						LGeral(J) = LGeral(J + 1)
					Next
					NLinTot = NLinTot - 1
					' After the pull-down the next candidate sits at Ch2, so the index steps back
					' to compare it as well.
					Ch2 = Ch2 - 1
				End If
			Next
		Next

	End Sub

	Sub LinhaBase()
		Dim I As Single, Graf2 As Graphics = Graphics.FromImage(Pic1) 'Faz uma linha na base do gráfico
		Graf2.Clear(Color.AliceBlue)
		' Height - 20 is the baseline from which the histogram, the simulated curve and the
		' experimental points all measure their heights.
		Graf2.DrawLine(Pens.Black, I, Form1.PictureBox1.Height - 20, Form1.PictureBox1.Width, Form1.PictureBox1.Height - 20)
	End Sub

	Sub DesenhaChaves()
		Dim Graf2 As Graphics = Graphics.FromImage(Pic1), H As Short, MedChFR As Single, MedCh As Single, MedCs As Single, LeftJ As Single, RightJ As Single, I As Short, K As Short, DX As Single
		If ShowSplitDiagram = False Then
			Graf2.Dispose()
			Exit Sub
		End If
		Dim Ch As String, Ch2 As String = "VB Drawing Mode"
		Dim Fonte As New Font("Arial", 10)

		MedChFR = (Form1.PictureBox1.Width + 1) / 2 	 ' MedChFR Medida na Figura do Centro em Hz
		Altura = (44 - Form1.TrackBar5.Value)  'A altura é de 44 quando o track bar é zerado.
		' AltCasinha is a Short, so a quarter of Altura is rounded: Altura 44 gives 11, Altura 42
		' gives 10 (10.5 rounds to even).
		AltCasinha = Altura / 4  'A altura da casinha é um quarto da altura total
		MultH = Form1.TrackBar1.Value   'MultH é o fator de multiplicação da horizontal, lê da Form
		For H = 1 To NH  'Linha horizontal
			MedCh = MedChFR - (ChemShiftH(H) - PicCenterHz) * MultH  ' MedCh é a media no gráfico do deslocam. químico
			MedCs = MedCh - 8
			Graf2.DrawString(NameH(H), Fonte, Brushes.Black, MedCs, 0)
			Graf2.DrawLine(Pens.Black, MedCh, 20, MedCh, 20 + Altura)   'A linha de Ch começa em 20
			If NJ(H) > 0 Then
				' As 2 linhas diagonais do 1º J
				LeftJ = MedCh - (J(H, 1) / 2) * MultH	 ' LeftJ = Left J. MedCh varia com o número, mas o J é o mesmo
				RightJ = MedCh + (J(H, 1) / 2) * MultH
				DX = 20 + Altura + AltCasinha
				Graf2.DrawLine(Pens.Black, MedCh, 20 + Altura, LeftJ, DX)
				Graf2.DrawLine(Pens.Black, MedCh, 20 + Altura, RightJ, DX)
			End If
			For I = 1 To NJ(H)
				For K = 1 To 2 ^ I
					MedCs = MedCh - (ChemShiftH(H) - LinJ(H, I, K)) * MultH
					DX = 20 + I * (Altura + AltCasinha) 'Dx é a posição vertical
					Graf2.DrawLine(Pens.Black, MedCs, DX, MedCs, DX + Altura) 'Barras verticais separadores.
					If I < NJ(H) Then
						' As 2 linhas diagonais dos demais Js
						LeftJ = MedCs - (J(H, I + 1) / 2) * MultH
						RightJ = MedCs + (J(H, I + 1) / 2) * MultH
						DX = DX + Altura + AltCasinha
						Graf2.DrawLine(Pens.Black, MedCs, DX - AltCasinha, LeftJ, DX)
						Graf2.DrawLine(Pens.Black, MedCs, DX - AltCasinha, RightJ, DX)
					End If
				Next
			Next
		Next
		Graf2.Dispose() : Fonte.Dispose()
		If ShowLabelJ Then LabelJ()
	End Sub

	Sub LabelJ()
		Dim Graf2 As Graphics = Graphics.FromImage(Pic1), H As Short, MedChFR As Single, MedCh As Single, MedCs As Single, LeftJ As Single, RightJ As Single, I As Short, K As Short, DX As Single
		Dim Ch As String, Ch2 As String = "VB Drawing Mode"
		Dim Fonte As New Font("Arial", 10), FonteB As New Font("Arial", 8, FontStyle.Bold), MaxLen As New SizeF(100, 200), StrSize As New SizeF, StrSizeB As New SizeF
		MedChFR = (Form1.PictureBox1.Width + 1) / 2 	 ' MedChFR Medida na Figura do Centro em Hz
		Altura = (44 - Form1.TrackBar5.Value)  'A altura é de 44 quando o track bar é zerado.
		AltCasinha = Altura / 4  'A altura da casinha é um quarto da altura total
		MultH = Form1.TrackBar1.Value   'MultH é o fator de multiplicação da horizontal, lê da Form
		For H = 1 To NH  'Linha horizontal
			MedCh = MedChFR - (ChemShiftH(H) - PicCenterHz) * MultH  ' MedCh é a media no gráfico do deslocam. químico
			MedCs = MedCh - 8
			Graf2.DrawString(NameH(H), Fonte, Brushes.Black, MedCs, 0)
			If NJ(H) > 0 Then
				' As 2 linhas diagonais do 1º J
				LeftJ = MedCh - (J(H, 1) / 2) * MultH	 ' LeftJ = Left J. MedCh varia com o número, mas o J é o mesmo
				RightJ = MedCh + (J(H, 1) / 2) * MultH
				DX = 20 + Altura + AltCasinha
				Ch = "J1 = " + CStr(J(H, 1)) + " Hz"
				StrSize = Graf2.MeasureString(Ch, Fonte, MaxLen) 'Janela de Graf2
				StrSizeB = Graf2.MeasureString(Ch, FonteB, MaxLen) 'Janela de Graf2
				' HOrd 1 takes its label left of the left branch and HOrd 4 right of the right
				' branch; any other code gets a red boxed label centred under the multiplet.
				If HOrd(H) = 1 Then
					Graf2.DrawString(Ch, Fonte, Brushes.Black, LeftJ - StrSize.Width - 5, DX)
				ElseIf HOrd(H) = 4 Then
					Graf2.DrawString(Ch, Fonte, Brushes.Black, RightJ + 5, DX)
				Else
					Dim stringRect As New RectangleF(MedCh - StrSizeB.Width / 2, DX + 3, StrSizeB.Width, StrSizeB.Height), stringRect2 As Rectangle
					stringRect2 = New Rectangle(MedCh - StrSizeB.Width / 2, DX + 3, StrSizeB.Width, StrSizeB.Height)
					' The box is filled with AliceBlue, the colour LinhaBase clears to, so diagram
					' lines under the label are blanked out.
					Graf2.FillRectangle(Brushes.AliceBlue, stringRect2)
					Graf2.DrawRectangle(Pens.Red, stringRect2)
					Graf2.DrawString(Ch, FonteB, Brushes.Red, MedCh - StrSizeB.Width / 2, DX + 3)
				End If
			End If
			For I = 1 To NJ(H)
				For K = 1 To 2 ^ I
					MedCs = MedCh - (ChemShiftH(H) - LinJ(H, I, K)) * MultH
					DX = 20 + I * (Altura + AltCasinha) 'Dx é a posição vertical
					If I < NJ(H) Then
						' As 2 linhas diagonais dos demais Js
						LeftJ = MedCs - (J(H, I + 1) / 2) * MultH
						RightJ = MedCs + (J(H, I + 1) / 2) * MultH
						DX = DX + Altura + AltCasinha
						' For deeper levels only the first sub-branch (K = 1) writes the label, so
						' each J appears once per level.
						If K = 1 Then
							Ch = "J" & CStr(I + 1) & " = " & CStr(J(H, I + 1)) & " Hz"
							StrSize = Graf2.MeasureString(Ch, Fonte, MaxLen) 'Janela de Graf2
							StrSizeB = Graf2.MeasureString(Ch, FonteB, MaxLen) 'Janela de Graf2
							If HOrd(H) = 1 Then 'Outros casos corrige aq.
								Graf2.DrawString(Ch, Fonte, Brushes.Black, LeftJ - StrSize.Width - 5, DX)
							ElseIf HOrd(H) <> 4 Then
								MedCs = MedCh
								Dim stringRect As New RectangleF(MedCs - StrSizeB.Width / 2, DX + 3, StrSizeB.Width, StrSizeB.Height), stringRect2 As Rectangle
								stringRect2 = New Rectangle(MedCs - StrSizeB.Width / 2, DX + 3, StrSizeB.Width, StrSizeB.Height)
								Graf2.FillRectangle(Brushes.AliceBlue, stringRect2)
								Graf2.DrawRectangle(Pens.Red, stringRect2)
								Graf2.DrawString(Ch, FonteB, Brushes.Red, MedCs - StrSizeB.Width / 2, DX + 3)
							End If
						End If
					End If
				Next
				If I < NJ(H) Then

					' Runs after the K loop, so RightJ belongs to the last sub-branch and the
					' label lands right of the whole level.
					If HOrd(H) = 4 Then 'Imprime o Jn à direita, aonde só sobrou um H!!!
						Ch = "J" & CStr(I + 1) & " = " & CStr(J(H, I + 1)) & " Hz"
						Graf2.DrawString(Ch, Fonte, Brushes.Black, RightJ + 5, DX)
					End If
				End If
			Next
		Next
	End Sub

	Sub DesenhaHistograma()
		Dim Medida As Single, Graf2 As Graphics = Graphics.FromImage(Pic1), MC As Single, H As Short, Y As Single, YMC As Single, MC0 As Single, YMC0 As Single, X As Single, E_J As Short, E_JMeia As Short
		Medida = (Form1.PictureBox1.Width + 1) / 2 	'Mede posição de centralizar, medida central
		MultV = Form1.TrackBar2.Value   'MultV é o fator de multiplicação Vertical, lê da Form
		YMC = Form1.PictureBox1.Height - 20
		If Form1.HistogramToolStripMenuItem.Checked Then
			For H = 1 To NLinTot
				MC = Medida - (LGeral(H).ChemShift - PicCenterHz) * MultH
				Y = YMC - MultV * LGeral(H).Intens		'Dá o valor de Y
				' Lines whose x rounds to the same pixel as the previous line are stacked: the bar
				' reaches the previous top plus this intensity, so two lines of 0.25 with MultV =
				' 100 show as one 50 px bar. MC0 starts at 0.
				If Math.Round(MC) = Math.Round(MC0) Then
					MC = MC0
					Y = YMC0 - MultV * LGeral(H).Intens
				End If
				MC0 = MC
				YMC0 = Y
				Graf2.DrawLine(Pens.Black, MC, YMC, MC, Y) 'X é la intens Então este será o pt. inicial até o inicial + a Intens

			Next
		End If
	End Sub

	Sub CalculaGauLor()
		Dim Temp As Single, WI As Short, WI2 As Short, OutLeft0 As Short, IncrL As Single, EXLeft0 As Short, IncrL0 As Single, LorRatio As Single
		LorRatio = 1 - GauLorRatio
		EXLeft0 = (Form1.PictureBox1.Width + 1) / 2
		OutLeft0 = EXLeft0 - 500
		IncrL0 = PicCenterHz - 500 / MultH
		For WI = 1 To 1001  ' nº de pontos
			Ygau(WI) = 0 'Gau
			Ylor(WI) = 0 'Lor
			' Point WI lies (WI - 1) / MultH Hz above IncrL0, so the 1001 points span 1000 pixels
			' centred on PicCenterHz; with MultH = 10, point 1 is PicCenterHz - 50 Hz and point
			' 1001 is PicCenterHz + 50 Hz.
			IncrL = IncrL0 + (WI - 1) / MultH  'Desloc.x da figura central
			For WI2 = 1 To NLinTot
				Temp = Math.Abs(IncrL - LGeral(WI2).ChemShift)
				' Both shapes fall to half height when Temp = Lmeio / 2, so Lmeio is the full
				' width at half height of every line; e.g. Lmeio = 1 Hz gives half the line's
				' intensity 0.5 Hz from its centre in both Ygau and Ylor.
				Ygau(WI) = Ygau(WI) + LGeral(WI2).Intens * Math.Exp(Math.Log(0.5) * (2 * Temp / Lmeio) ^ 2) ' 1 pt
				Ylor(WI) = Ylor(WI) + LGeral(WI2).Intens * 1 / (1 + (2 * Temp / Lmeio) ^ 2)
			Next
		Next
		For WI = 1 To 1001
			Ygaulor(WI) = Ygau(WI) * GauLorRatio + Ylor(WI) * LorRatio
		Next
		Nmax = 0
		For WI = 2 To 1000
			' Only strict local maxima count, so a flat top of equal points and the end points 1
			' and 1001 are never peaks.
			If Ygaulor(WI) > Ygaulor(WI - 1) And Ygaulor(WI) > Ygaulor(WI + 1) Then
				Nmax = Nmax + 1
			End If
		Next
		' PeakSim is used from index 1 to Nmax; the second pass must use the same test as the
		' count above, or the indexes overrun or leave gaps.
		ReDim PeakSim(Nmax)
		WI2 = 0
		For WI = 2 To 1000
			If Ygaulor(WI) > Ygaulor(WI - 1) And Ygaulor(WI) > Ygaulor(WI + 1) Then
				WI2 = WI2 + 1
				PeakSim(WI2).Y = Ygaulor(WI)
				PeakSim(WI2).Hpos = WI
				PeakSim(WI2).Freq = IncrL0 + (WI - 1) / MultH
			End If
		Next
		' YsimMax is the tallest detected maximum, not the tallest point; it stays 0 when no
		' maximum is found, and PreparaExpSp scales the experimental spectrum to it.
		YsimMax = 0
		For WI = 1 To Nmax
			If PeakSim(WI).Y > YsimMax Then YsimMax = PeakSim(WI).Y
		Next
	End Sub

	Sub DesenhaGauLor()

		Dim I As Short, J As Short, EXLeft0 As Short, formato As StringFormat, stringSize As SizeF, StrSizeF As SizeF
		Dim Grafico As Graphics = Graphics.FromImage(Pic1), Ch As String, X1 As Single, Y1 As Single, X2 As Single, Y2 As Single
		Dim Fonte As New Font("Arial", 10), Fonte2 As Font, GP As GraphicsPath, M1 As Matrix, M2 As Matrix
		formato = New StringFormat
		formato.FormatFlags = StringFormatFlags.DirectionVertical
		If ShowLorGau = False Then Grafico.Dispose() : Fonte.Dispose() : Exit Sub
		StrSizeF = New SizeF(100, 200)
		stringSize = New SizeF
		Grafico.SmoothingMode = Drawing2D.SmoothingMode.HighQuality 'Altera a qualidade do antserrilhado de Texto e imagens
		EXLeft0 = (Form1.PictureBox1.Width + 1) / 2 	 ' Medida na Figura do Centro
		Y2 = Form1.PictureBox1.Height - 20 - (MultV * Ygaulor(1))
		X2 = EXLeft0 + 500
		' Point J is drawn at EXLeft0 + 500 - (J - 1), so higher frequencies go to the left,
		' matching the histogram and split diagram where a larger shift gives a smaller x.
		For J = 2 To 1001      ' Aí faz a colocação de pontos na Graf. com DrawLine
			Y1 = Form1.PictureBox1.Height - 20 - (MultV * Ygaulor(J))
			X1 = X2 - 1
			Grafico.DrawLine(Pens.Red, X2, Y2, X1, Y1)
			X2 = X1
			Y2 = Y1
		Next
		Ch = "Simulated Spectrum"
		Dim Fonte3 As New Font("Arial", 9, FontStyle.Bold)
		Grafico.DrawString(Ch, Fonte3, Brushes.Red, 20, 0)
		X2 = 30
		Y2 = 22
		X1 = 125
		Y1 = 22
		Grafico.DrawLine(Pens.Red, X2, Y2, X1, Y1)
		Fonte3.Dispose()
		If ShowPeakLabels = False Then
			Grafico.Dispose() : Fonte.Dispose()
			Exit Sub
		End If
		For I = 1 To Nmax
			' Same x mapping as the curve: point Hpos is drawn at EXLeft0 + 500 - (Hpos - 1).
			X2 = EXLeft0 + 500 - PeakSim(I).Hpos + 1
			X1 = X2
			Y2 = Form1.PictureBox1.Height - 20 - (MultV * PeakSim(I).Y) - 5
			Y1 = Y2 - 10
			Grafico.DrawLine(Pens.Red, X2, Y2, X1, Y1)
			Ch = Math.Round(PeakSim(I).Freq, 1)
			stringSize = Grafico.MeasureString(Ch, Fonte, StrSizeF, formato)	 'Este comando já descobre o tamanho da área de texto necessária
			' Experimental labels start at their tick and extend right; while an experimental
			' spectrum is loaded, these labels move a full width left instead of being centred on
			' the tick.
			If ExpEspLido = False Then
				X1 = X1 - stringSize.Width / 2
			Else
				X1 = X1 - stringSize.Width
			End If
			Y1 = Y1 - 4 - stringSize.Height   'Altura somente
			GP = New GraphicsPath
			GP.AddString(Ch, Form1.PictureBox1.Font.FontFamily, FontStyle.Regular, 13, New PointF(X1, Y1), formato) 'algumas despreocupações aqui com porquê usar 13...utilszar o mesmo que utilizar em LabelJ
			M2 = New Matrix
			' Rotating 180 degrees about the text's own centre turns the vertical text to read
			' bottom to top while keeping it over the tick.
			M2.RotateAt(180, New PointF(X1 + stringSize.Width / 2, Y1 + stringSize.Height / 2))
			GP.Transform(M2)
			Grafico.FillPath(Brushes.Red, GP)
			GP.Dispose()
		Next
		Grafico.Dispose() : Fonte.Dispose()
	End Sub

	Sub PreparaExpSp()
		' AhExp is declared here as well, so this routine leaves the module-level AhExp unchanged.
		Dim EXLeft0 As Short, IncrL1 As Double, IncrL2 As Double, Grafico As Graphics, H0 As Short, IncrL0 As Short, H As Integer, YLoc1 As Single, X As Single, Y As Single, J As Integer, CountM As Integer, H1 As Integer, H2 As Integer, DY As Single, AhExp As Double
		If ExpEspLido = False Then Exit Sub
		If ShowExpSpec = False Then Exit Sub
		Grafico = Graphics.FromImage(Pic1)
		EXLeft0 = (Form1.PictureBox1.Width + 1) / 2 	 ' EXLeft0 é o pto. 0 do nosso gráfico em x, EXLeft0 Medida na Figura do Centro em Hz
		'IncrL0 é um pt. qq do nosso gráfico
		IncrL0 = EXLeft0 - 1 'O IncrL0 aqui ta sendo o Pt a ser avaliado, a partir do centro
		H0 = 0 'Gap Vertical (TrackBar)
		' IncrL1 is the Hz value at the left edge of the picture and IncrL2 at the right edge,
		' since higher Hz is drawn to the left.
		IncrL1 = PicCenterHz + (IncrL0) / MultH   'IncrL1 guarda o primeiro ponto do algotirmo
		IncrL2 = PicCenterHz - (IncrL0) / MultH
		Form1.ListBox2.Items.Clear() : Form1.ListBox2.Items.Add("PicCenterHz = " + CStr(PicCenterHz)) : Form1.ListBox2.Items.Add("InicHz = " + CStr(IncrL1)) : Form1.ListBox2.Items.Add("FinHz = " + CStr(IncrL2))
		'IncrL1 and IncrL2 are in Hz, x-axis values
		For H = 1 To NPont
			' Each edge is the first point at or below its Hz value, which relies on Xexp falling
			' as the index grows; if no point qualifies, NXYInic or NXYFin keeps its previous
			' value.
			If Xexp(H) <= IncrL1 Then
				NXYInic = H
				Exit For
			End If
		Next
		For H = NXYInic To NPont
			If Xexp(H) <= IncrL2 Then
				NXYFin = H
				Exit For
			End If
		Next
		RatioX = Form1.PictureBox1.Width / (NXYFin - NXYInic)
		Form1.ListBox2.Items.Add("NXYFin-NXYInic = " + CStr(NXYFin - NXYInic)) : Form1.ListBox2.Items.Add("RatioX = " + CStr(RatioX))

		YexpMax = 0
		For H = NXYInic To NXYFin
			If Yexp(H) > YexpMax Then YexpMax = Yexp(H)
		Next
		' Scales the window so its tallest experimental point equals the tallest simulated
		' maximum; e.g. YsimMax 2 and YexpMax 40000 give AhExp 0.00005.
		AhExp = YsimMax / YexpMax	 'AhExp é o fator (proporção) de quanto maior é a altura em y exp.
		' Yloc is indexed relative to NXYInic, from 0 to NXYFin - NXYInic.
		ReDim Yloc(NXYFin - NXYInic)
		For H = NXYInic To NXYFin
			Yloc(H - NXYInic) = Yexp(H) * AhExp
		Next

		'aqui estão os algoritmos  caçadores de máximos
		YLoc1 = 0.03
		' The threshold starts at 0.03 of scaled height and rises by 0.01 until at most 40 maxima
		' remain, the size of maxexpNum; a 41st maximum is never stored.
		Do
			NMaxExpLoc = 0
			For H = NXYInic + 1 To NXYFin - 1
				If Yloc(H - NXYInic) > YLoc1 Then
					If Yloc(H - NXYInic) > Yloc(H - NXYInic - 1) And Yloc(H - NXYInic) > Yloc(H - NXYInic + 1) Then
						NMaxExpLoc = NMaxExpLoc + 1
						If NMaxExpLoc > 40 Then
							YLoc1 = YLoc1 + 0.01
							Exit For
						Else
							' Stores the absolute point index, so readers subtract NXYInic to
							' reach Yloc.
							maxexpNum(NMaxExpLoc) = H
						End If
					End If
				End If
			Next
		Loop Until NMaxExpLoc <= 40
		Form1.ListBox1.Items.Add(NMaxExpLoc)
	End Sub
	Sub SoDesenhaExpSp()  'ESTA SUB SOMENTE DESENHA OS PONTOS ESTÁ SEM O TEXTO.
		Dim DX As Short, I As Integer, Grafico As Graphics, Ch As String, TeFonte As Font, X1 As Single, Y1 As Single
		If ExpEspLido = False Then Exit Sub
		If ShowExpSpec = False Then Exit Sub
		Grafico = Graphics.FromImage(Pic1)
		DX = (Form1.PictureBox1.Width + 1) / 2
		For I = NXYInic To NXYFin
			' Same mapping as the simulated curve: Hz above PicCenterHz go left of the centre by
			' MultH pixels per Hz.
			X1 = (PicCenterHz - Xexp(I)) * MultH + DX	' pq isto vai para a esquerda aumentando, no eixo negativo?
			Y1 = Form1.PictureBox1.Height - 20 - (MultVExp * Yloc(I - NXYInic))
			Grafico.DrawEllipse(Pens.Blue, X1 - 2, Y1 - 2, 4, 4)
		Next
		Y1 = 20
		For I = 1 To 15
			X1 = Form1.PictureBox1.Width - 40 - (I * 7)
			Grafico.DrawEllipse(Pens.Blue, X1, Y1, 4, 4)
		Next
		Ch = "Experimental Spectrum"
		TeFonte = New Font("Arial", 9, FontStyle.Bold)
		' After the loop X1 is Width - 145, the leftmost legend circle, so the caption starts 20
		' px left of it.
		Grafico.DrawString(Ch, TeFonte, Brushes.Blue, X1 - 20, 0)
		Grafico.Dispose() : TeFonte.Dispose()
	End Sub

	Sub SoMarcaMaximosExpSp()
		Dim DX As Short, I As Integer, Grafico As Graphics, Ch As String, EspPtoFld As Short, TeFonte As Font, formato As StringFormat, stringSize As SizeF, StrSizeF As SizeF, StringRect As RectangleF
		Dim X1 As Single, X2 As Single, Y1 As Single, Y2 As Single
		If ExpEspLido = False Then Exit Sub
		If ShowExpSpec = False Then Exit Sub
		If ShowPeakLabels = False Then
			Exit Sub
		End If
		Grafico = Graphics.FromImage(Pic1)
		TeFonte = New Font("Arial", 9, FontStyle.Underline)
		formato = New StringFormat
		formato.FormatFlags = StringFormatFlags.DirectionVertical
		StrSizeF = New SizeF(100, 200)
		stringSize = New SizeF
		Grafico.SmoothingMode = Drawing2D.SmoothingMode.HighQuality 'Altera a qualidade do antserrilhado de Texto e imagens
		EspPtoFld = (Form1.PictureBox1.Width + 1) / 2
		For I = 1 To NMaxExpLoc
			Form1.ListBox1.Items.Add(Xexp(maxexpNum(I)))
			X2 = (PicCenterHz - Xexp(maxexpNum(I))) * MultH + EspPtoFld
			Y2 = Form1.PictureBox1.Height - 20 - (MultVExp * Yloc(maxexpNum(I) - NXYInic)) - 10
			Grafico.DrawLine(Pens.Blue, X2, Y2, X2, Y2 - 10)
			Ch = Math.Round(Xexp(maxexpNum(I)), 1)
			stringSize = Grafico.MeasureString(Ch, TeFonte, StrSizeF, formato)	 'Este comando já descobre o tamanho da área de texto necessária
			X1 = X2
			Y1 = Y2 - 15 - stringSize.Height   'Altura somente
			Grafico.DrawString(Ch, TeFonte, Brushes.Blue, X1, Y1, formato)	 'Bota na tela, com formato vertical
		Next
	End Sub


	Sub CorrigeDecSep(ByRef S As String)
		Dim I As Short, A As String
		For I = 1 To Len(S)
			A = Mid(S, I, 1)
			' The Mid statement replaces the character in place; this works only when both
			' separators are single characters.
			If A = WrongDecSep Then Mid(S, I, 1) = DecSep
		Next
	End Sub

	Function ÉVálido(ByVal S As String) As Boolean
		Dim I As Short, A As String, NPt As Short
		If S = "" Then
			ÉVálido = False
			Exit Function
		Else
			NPt = 0
		End If
		For I = 1 To Len(S)

			A = Mid(S, I, 1)
			' Either separator is accepted, but only once in total; any character other than the
			' digits 0 to 9 rejects the string, so "-1" and "1E3" are invalid while a lone
			' separator is valid.
			If A = DecSep Or A = WrongDecSep Then
				NPt = NPt + 1
				If NPt > 1 Then
					ÉVálido = False
					Exit Function
				End If
			Else
				If Asc(A) < 48 Or Asc(A) > 57 Then
					ÉVálido = False
					Exit Function
				End If
			End If
		Next
		ÉVálido = True
	End Function

	Public Function RemoveLast(ByRef S As String) As String
		Dim I As Short
		' Returns the text before the last separator, "\" or "/", e.g. "C:\a\b.emf" gives "C:\a";
		' with no separator the result is Nothing.
		For I = Len(S) To 1 Step -1
			If Mid(S, I, 1) = "\" Or Mid(S, I, 1) = "/" Then
				RemoveLast = Mid(S, 1, I - 1)
				Exit For
			End If
		Next
	End Function

End Module
