' Loads a processed 1H NMR spectrum into this form. The menu handler shows Dialog3, then OpenFull
' gets the path either from its own file dialog or, when OpenTutti is set, from Form1's dialog.
' OpenNMRFile reads the acquisition parameters, rejects other nuclei, and reads the binary points
' into shared arrays with their maximum and minimum; LittleBig and Grafico then use those arrays.
' NotOpen is set when the user cancels, rejects the file name or the nucleus check fails, and
' EnableButtons unlocks the tools after a successful read.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.File
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text.TextRenderingHint
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Security.Permissions
Imports Microsoft.Win32
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ''Ouverture du fichier
        Dialog3.ShowDialog()
        ' Cancel on Dialog3 stops here, before any file is chosen or any state changes.
        If Dialog3.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
        OpenFull()
    End Sub

    Sub OpenFull()
        ReadWithAcqus = True ' 1H NMR data file read together with 1H NMR parameter file
        ' With OpenTutti set, no dialog is shown and the path is derived from Form1's selection
        ' instead.
        If Not OpenTutti Then
            Dim OK_Flag As String, Answer As Integer
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath & "\Examples"
Try_Again:
            ' Cancel leaves without loading.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then GoTo No_Open
            Label3.Text = OpenFileDialog1.SafeFileName
            ' Only a file named exactly "1r" is accepted; Yes returns to Try_Again to show the
            ' dialog again, No goes to No_Open.
            If OpenFileDialog1.SafeFileName <> "1r" Then
                OK_Flag = "This program can only open files named '1r' (the already processed" & vbCrLf & _
                          "spectra by Bruker spectrometers). To perform the opening operation it will also" & vbCrLf & _
                          "need to read parameters in the files 'procs' and 'acqus', that should" & vbCrLf & _
                          "be in the same general directory, as in the 'examples' found in this" & vbCrLf & _
                          "program directory." & vbCrLf & _
                          "Would you like to try again?"
                Answer = MsgBox(OK_Flag, MsgBoxStyle.YesNo, "File type unsupported")
                If Answer = MsgBoxResult.Yes Then GoTo Try_Again
                GoTo No_Open
            End If
            Cursor.Current = Cursors.WaitCursor
            CurFileOp = OpenFileDialog1.FileName ' selects the file
            Test = CurFileOp
        Else
            Dim Dir As String
            Dir = Form1.OpenFileDialog1.FileName
            ' The 1r path is built from Form1's chosen file name, passed through RemoveLast, with
            ' "\1r" appended.
            Dir = RemoveLast(Dir) & "\1r"
            CurFileOp = Dir
            Test = CurFileOp
        End If

        OpenNMRFile()

        Cursor.Current = Cursors.Default


        ' The form is shown only when OpenOpt is 2 or 3.
        If OpenOpt = 3 Or OpenOpt = 2 Then Me.Show()
        VerifFormula()

        Exit Sub
' Reached on cancel or a rejected name; NotOpen lets callers know nothing was loaded.
No_Open:
        Cursor.Current = Cursors.Default
        NotOpen = True
    End Sub

    Sub OpenNMRFile()
        Dim J As Short, TempByte(4) As Byte, ElementByte As Int32, I As Integer
        Dim OK_Flag As String
        ' This routine will read the 1r raw spectra.  It takes for granted that acqus was
        ' red before and that in the case it was not found this routine is not executed
        ' Therefore there is no need to check for file existance
        If ReadWithAcqus Then
            ReadParameters()
            ReadAcqusFile()
            ' If FileNotFound is set after the parameter reads, the routine returns without
            ' touching the arrays or NotOpen.
            If FileNotFound Then Exit Sub
            FindTitle() ' This read the name of the file from acqus file's fifth line
            ' The nucleus string must equal "<1H>" exactly, brackets included.
            If Nucleus <> "<1H>" Then
                OK_Flag = "This program can only open 1H NMR" & vbCrLf & _
                          "spectra; the selected file cannot be" & vbCrLf & _
                          "opened. Sorry."
                MsgBox(OK_Flag, MsgBoxStyle.Critical, "Only 1H NMR files!")
                NotOpen = True
                Exit Sub
            End If

        End If
        On Error GoTo Errore
        ' ********* OPEN FILE
        FileOpen(1, CurFileOp, OpenMode.Binary, OpenAccess.Read, OpenShare.Default, -1)
        ' ********* Calculate points and allocate arrays
        Label3.Text = "File Size: " & LOF(1) & " Bytes"
        ' Each point takes 4 bytes, so a 131072-byte file gives 32768 points.
        NPont = LOF(1) / 4
        NFin = NPont
        HScrollBar1.Enabled = False
        Command13.Enabled = False
        Command3.Enabled = False
        ToolStripButton2.Enabled = False ' reference
        ToolStripButton10.Enabled = False ' reference
        NPontExp = NPont
        ' The arrays hold NPont+1 elements and are filled from index 1, so index 0 is never
        ' written by this routine.
        ReDim Ynmr(NPont), YnmrBE(NPont), Ygraf(NPont), Yexp(NPont), Xexp(NPont)
        ' ******** Read the data from file
        If Not BigEnd Then
            ' The maximum starts at 0 and the minimum at 10000, so if every value exceeds 10000
            ' the minimum stays 10000, and if every value is negative the maximum stays 0.
            YnmrMax = 0 : YnmrMin = 10000
            For I = 1 To NPont
                FileGet(1, Ynmr(I)) 'READ BINARY INT
                If YnmrMax < Ynmr(I) Then YnmrMax = Ynmr(I)
                If Ynmr(I) < YnmrMin Then YnmrMin = Ynmr(I)
            Next I
            FileClose(1)
        Else
            YnmrBEMax = 0 : YnmrBEMin = 10000
            For I = 1 To NPont
                For J = 1 To 4
                    FileGet(1, TempByte(J)) 'READ BINARY BYTE
                Next
                ' The first byte read is the signed most significant byte; for bytes FF FF FF FE,
                ' ElementByte is -1 and the sum is 254+65280+16711680-16777216 = -2.
                ElementByte = TempByte(1) : If TempByte(1) > 127 Then ElementByte = -(256 - TempByte(1))
                YnmrBE(I) = TempByte(4) + TempByte(3) * 256 + TempByte(2) * 256 * 256 + ElementByte * 256 * 256 * 256
                If YnmrBEMax < YnmrBE(I) Then YnmrBEMax = YnmrBE(I)
                If YnmrBE(I) < YnmrBEMin Then YnmrBEMin = YnmrBE(I)
            Next I
            FileClose(1)
        End If

        Label5.Text = "Reference: None"
        LittleBig() 'Effects of "Little" versus "Big" points
        ' ******** Make the drawing
        Grafico()
        EnableButtons()
        Exit Sub

' Any runtime error after On Error lands here; file 1 is closed, but NotOpen is left unchanged.
Errore:
        MsgBox("Error in OpenNMRFile", MsgBoxStyle.Critical)
        FileClose(1)
    End Sub

    Sub VerifFormula()
    End Sub

    ''' <summary>
    ''' Re-enables the controls that stay unusable until a spectrum has been read; OpenNMRFile calls
    ''' it only after drawing succeeds.
    ''' </summary>
    Sub EnableButtons()
        ToolStripButton15.Enabled = True
        ToolStripButton14.Enabled = True

        ToolStripButton5.Enabled = True ' Magnify
        ToolStripButton2.Enabled = True ' Reference
        ToolStripButton3.Enabled = True
        ToolStripButton4.Enabled = True
        ToolStripButton6.Enabled = True
        ToolStripButton7.Enabled = True
        ToolStripButton8.Enabled = True
        ToolStripButton9.Enabled = True
        ToolStripButton11.Enabled = True
        ToolStripButton12.Enabled = True
        Button2.Enabled = True
        Command12.Enabled = True
        Command11.Enabled = True
        Command10.Enabled = True

        ToolStripMenuItem1.Enabled = True 'VERIF PH
        ToolStripMenuItem2.Enabled = True ' VERIF PH
        CopyToolStripMenuItem.Enabled = True
        LineToolStripMenuItem.Enabled = True
        PointsToolStripMenuItem.Enabled = True
        MediumPointsToolStripMenuItem.Enabled = True
        BigPointsToolStripMenuItem.Enabled = True
        BigPointsLineToolStripMenuItem.Enabled = True
        ChemicalShiftppmAndToolStripMenuItem.Enabled = True
        ReferenceToolStripMenuItem.Enabled = True

    End Sub

End Class
