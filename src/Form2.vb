<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Dim CurFileOp As String
    ''' <summary>
    ''' An array declared without bounds stays Nothing until it is ReDim'd or assigned, so indexing
    ''' it before that raises NullReferenceException. The same holds for YnmrBE.
    ''' </summary>
    Dim Ynmr() As Integer
    Dim YnmrBE() As Integer 'para rellenar la array con la informacion de puntos
    Dim Ynmrmax As Integer
    Dim YnmrBEmax As Integer
    Dim Ymaxgraf As Integer
    Dim Ynmrmin As Integer
    Dim YnmrBEmin As Integer
    Dim Ymingraf As Integer
    Dim DeltaHz As Double 'Spectral Width in Hz
    Dim DeltaPPM As Double 'Spectral Width in PPM
    ''' <summary>
    ''' Single keeps about seven significant digits, fewer than the Double spectral widths above. A
    ''' value copied from a Double into these fields is rounded to fit.
    ''' </summary>
    Dim DPPM As Single
    Dim DPPM2c As Single
    ''' <summary>
    ''' Int16 holds -32768 to 32767. A narrowing conversion to a value outside that range raises
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Dim DPPMInt As Int16 'Spectral Width in 2c Int16
    Dim Nmult As Double
    Dim Ymult As Double
    Dim YmultVar As Double
    Dim BaseLine As Int32
    Dim BigEnd As Boolean
    Dim BYTORDP As Int16
    Dim DecSep As String
    ''' <summary>
    ''' In VB.NET the trailing As Single applies to every name in the list, so Xexp1, Xexp2 and
    ''' Yexp1 are Single as well, not Object.
    ''' </summary>
    Dim Xexp1, Xexp2, Yexp1, Yexp2 As Single
    Dim NInic As Integer
    Dim NFin As Integer
    Dim NMultexp As Double
    Dim Ymultexp As Double
    Dim Npos As Integer
    Dim DHalf As Single
    Dim DHalfYN As Int16
    Dim MovHalf As Boolean
    Dim ABSF1 As Double
    Dim ABSF2 As Double
    Dim YMAX_p As Int32
    Dim YMIN_p As Int32
    Dim SF As Double
    Dim SpecCenter As Double
    Dim FdeltaST As Int16
    Dim Fdelta01ST As Double
    Dim Fdelta05ST As Double
    Dim Fdelta001ST As Double
    Dim Fdelta0001ST As Double
    Dim XMult As Double
    Dim FileNotFound As Boolean
    Dim ReadWithAcqus As Boolean
    Dim Nucleus As String
    Dim O1 As Double
    Dim SFO1 As Double
    Dim SFMeu As Double
    Dim Solvent As String
    Dim SW As Double
    Dim SWh As Double
    Dim TD As Integer
    Dim NUC1 As String
    Dim FirstPointHz As Double
    Dim LastPointHz As Double
    Dim FirstPointDelta As Double
    Dim LastPointDelta As Double
    Dim NTMS As Integer
    Dim TMSHz As Double
    Dim AutoAdjTMS As Boolean
    Dim ScrollActive As Boolean
    Dim FindingReference As Boolean

    Dim XIm4 As Single
    Dim YIm4 As Single
    Dim Test As String
    Dim XImg As Single
    Dim YImg As Single
    Dim LImg As Int16
    Dim TImg As Int16
    Dim MovImg As Boolean
    Dim WImg As Int16
    Dim HImg As Int16
    Dim ImagPos As Integer
    Dim GrLine As Boolean
    Dim GrBigPointsLine As Boolean
    Dim GrPoints As Boolean
    Dim GrMediumPoints As Boolean
    Dim GrBigPoints As Boolean
    ''' <summary>
    ''' Bitmap resolves through an import of System.Drawing. It holds a GDI+ image, and GDI+ images
    ''' implement IDisposable.
    ''' </summary>
    Dim Pic1 As Bitmap
    Dim ModeVB As Boolean
    Dim ModeAPI As Boolean
#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is still disposed even when disposing the
        ' components container throws.
        Try
            ' disposing is False when the call comes from the finalizer. Managed objects such as
            ' the components container must not be touched in that case.
            If disposing Then
                ' components is Nothing until something assigns it, so the check skips disposal
                ' while it is still unset.
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches the Handles-bound handlers from the
    ''' old object and attaches them to the new one. Replacing a control at run time therefore keeps
    ''' its event wiring.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Command12 As System.Windows.Forms.Button
    Friend WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Command11 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BigPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BigPointsLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MeasureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChemicalShiftppmAndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrequencyHzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ModeAPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeVBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Image4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These fields use unqualified type names, which resolve through an import of
    ''' System.Windows.Forms rather than the full names used above.
    ''' </summary>
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton

#End Region
End Class
