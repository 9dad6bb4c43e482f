''' <summary>
''' Writes a small Bruker data set for the tests: acqus, procs and a 1r of 2048 Int32 points over
''' 4000 Hz at 400.13 MHz, with a TMS-like singlet 3 Hz above 0 Hz and a doublet (J 7 Hz) at
''' 800 Hz, on a flat baseline.
''' </summary>
Module Bruker
    Public Const Points As Integer = 2048, SWh As Double = 4000, O1 As Double = 1600, SFO1 As Double = 400.13

    Public Function Hz(ByVal Point As Integer) As Double
        Return O1 + SWh / 2 - (Point - 1) * SWh / (Points - 1)
    End Function

    Public Function Intensity(ByVal Point As Integer) As Integer
        Dim Peak = Function(Centre As Double, Height As Double) Height / (1 + ((Hz(Point) - Centre) / 1.5) ^ 2)
        Return CInt(1000 + Peak(3, 500000) + Peak(796.5, 1000000) + Peak(803.5, 1000000))
    End Function

    ''' <summary>
    ''' Writes the set under Folder and returns the 1r path: acqus two levels above 1r, as Bruker
    ''' does, or all three files in Folder itself when Flat.
    ''' </summary>
    Public Function Make(ByVal Folder As String, ByVal BigEndian As Boolean, Optional ByVal Nucleus As String = "<1H>", Optional ByVal WithAcqus As Boolean = True, Optional ByVal Flat As Boolean = False) As String
        Dim Acq As String = If(Flat, Folder, IO.Path.Combine(Folder, "sample", "1"))
        Dim PData As String = If(Flat, Folder, IO.Path.Combine(Acq, "pdata", "1"))
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        IO.Directory.CreateDirectory(PData)
        If WithAcqus Then
            IO.File.WriteAllText(IO.Path.Combine(Acq, "acqus"), "##TITLE= test" & vbLf & "##$NUC1= " & Nucleus & vbLf &
                                 "##$O1= 1600" & vbLf & "##$SFO1= 400.13" & vbLf & "##$SW_h= 4000" & vbLf & "##$TD= 4096" & vbLf)
        End If
        IO.File.WriteAllText(IO.Path.Combine(PData, "procs"), "##$BYTORDP= " & If(BigEndian, "1", "0") & vbLf & "##$SF= 400.13" & vbLf)
        Dim Data As New List(Of Byte)
        For I As Integer = 1 To Points
            Dim Bytes() As Byte = BitConverter.GetBytes(Intensity(I))
            If BigEndian Then Array.Reverse(Bytes)
            Data.AddRange(Bytes)
        Next
        IO.File.WriteAllBytes(IO.Path.Combine(PData, "1r"), Data.ToArray())
        Return IO.Path.Combine(PData, "1r")
    End Function

    Public Function Folder(ByVal Name As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "calmevio-" & Name)
    End Function

    ''' <summary>Form2's File > Open as a user does it: Dialog3's options, then the file dialog.</summary>
    Public Sub OpenInForm2(ByVal File As String, Optional ByVal Auto As Boolean = False, Optional ByVal Choice As DialogResult = DialogResult.OK)
        Dim F2 As CalmeVio.Form2 = CalmeVio.My.MyProject.Forms.Form2
        F2.Show()
        F2.OpenFileDialog1.FileName = File
        UI.Replies.Enqueue(Sub(D)
                               Dim Dialog = CType(D, CalmeVio.Dialog3)
                               Dialog.RadioButton3.Checked = True
                               Dialog.CheckBox1.Checked = Auto
                               Dialog.OK_Button.PerformClick()
                           End Sub)
        ' Mono's file dialog answers OK only through its Open button.
        UI.Replies.Enqueue(Sub(D)
                               If Choice <> DialogResult.OK Then D.DialogResult = Choice : Return
                               D.Controls.OfType(Of Button)().First(Function(B) B.Text.Replace("&", "") = "Open").PerformClick()
                           End Sub)
        F2.OpenToolStripMenuItem.PerformClick()
    End Sub
End Module
