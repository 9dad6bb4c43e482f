<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dim at class level makes a Private field. As a String it holds Nothing until assigned, so
    ''' calling a member such as Length on it first raises NullReferenceException.
    ''' </summary>
    Dim CurFileOp As String
    ''' <summary>
    ''' An array declared without bounds stays Nothing until it is ReDim'd or assigned, so indexing
    ''' it before that raises NullReferenceException. The same holds for YnmrBE.
    ''' </summary>
    Dim Ynmr() As Integer
    Dim YnmrBE() As Integer 'para rellenar la array con la informacion de puntos
    ''' <summary>
    ''' Like every numeric field here, these Integer extremes start at 0. A max and min pair
    ''' therefore read as equal until something assigns them.
    ''' </summary>
    Dim Ynmrmax As Integer
    Dim YnmrBEmax As Integer
    Dim Ymaxgraf As Integer
    Dim Ynmrmin As Integer
    Dim YnmrBEmin As Integer
    Dim Ymingraf As Integer
    ''' <summary>
    ''' As a Double, dividing by this while it is still 0 gives Infinity or NaN rather than raising
    ''' an exception.
    ''' </summary>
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
    ''' <summary>
    ''' Int32 and Integer are the same type in VB, so BaseLine, YMAX_p and YMIN_p share the range of
    ''' the Integer fields above.
    ''' </summary>
    Dim BaseLine As Int32
    Dim BigEnd As Boolean
    ''' <summary>
    ''' BYTORDP shares the Int16 limits described for DPPMInt.
    ''' </summary>
    Dim BYTORDP As Int16
    ''' <summary>
    ''' Like CurFileOp, DecSep starts as Nothing.
    ''' </summary>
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
    ''' <summary>
    ''' DHalf is Single while DHalfYN beside it is Int16. Converting between them drops the fraction
    ''' by rounding, and VB rounds halves to even, so 2.5 becomes 2.
    ''' </summary>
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
    ''' <summary>
    ''' Boolean fields start False until assigned.
    ''' </summary>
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

    ''' <summary>
    ''' XIm4, YIm4, XImg and YImg are Single, while LImg, TImg, WImg and HImg are Int16. WinForms
    ''' control Left, Top, Width and Height are Integer, so moving those values into the Int16
    ''' fields is a narrowing conversion.
    ''' </summary>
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
    ''' <summary>
    ''' The designer starts LineToolStripMenuItem and ToolStripButton3 checked. GrLine and the other
    ''' drawing flags here still start False until assigned.
    ''' </summary>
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
    ''' <summary>
    ''' ModeVBToolStripMenuItem starts checked and ModeAPIToolStripMenuItem unchecked, while both of
    ''' these flags start False.
    ''' </summary>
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
                    ' ToolTip1 is created with this container, so disposing the container also
                    ' disposes the tooltip. The controls themselves are disposed through the
                    ' form's Controls collection instead.
                    components.Dispose()
                End If
            End If
        Finally
            ' Form.Dispose disposes each control in Controls, which reaches nested ones such as
            ' the labels inside Panel1, Panel2 and Panel3.
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches the Handles-bound handlers from the
    ''' old object and attaches them to the new one. Replacing a control at run time therefore keeps
    ''' its event wiring.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' PictureBox1 is a white, bordered 1000 by 420 area in Panel1, just under Panel3. Label11, a
    ''' hidden one-pixel-wide blue label added to Panel1 earlier, shares its top and height, so when
    ''' shown it appears as a full-height vertical line over the picture.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The designer presets FileName to "OpenFileDialog1", so that text shows in the name box
    ''' unless it is reset before the dialog opens.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' MenuStrip1 is the form's MainMenuStrip. With AutoScaleMode None, the layout stays at the
    ''' fixed pixel sizes set here, with a 1195 by 570 client area.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Send to Simulator and Save Points as Text start disabled; only Open and Exit are enabled at
    ''' first.
    ''' </summary>
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The scroll bar starts disabled, and no Minimum, Maximum or LargeChange is set, so it keeps
    ''' the WinForms defaults of 0, 100 and 10.
    ''' </summary>
    Friend WithEvents HScrollBar1 As System.Windows.Forms.HScrollBar
    ''' <summary>
    ''' Panel2 is the bordered box in the right column. It holds the caption labels Label7, Label4
    ''' and Label14 and the initially empty Label6, Label9, Label8 and Label15.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel3 is a 25-pixel strip above PictureBox1. It holds Label5, which starts as "Reference:
    ''' None", and the empty Label10 and Label13 at x 420 and 880.
    ''' </summary>
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' ListView1 uses Details view, but no columns are added here, and in that view items only
    ''' display once columns exist.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    ''' <summary>
    ''' Image5 and Image1 are hidden 20 by 20 boxes at y 30 over the plot area; Image4 is a hidden
    ''' 150 by 100 box at x 820.
    ''' </summary>
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Button1 and Button3 are the only right-column buttons enabled at start; the zoom, scale,
    ''' Full Spectrum, Expand and Read Data buttons all start disabled.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Command12, Command10, Command11 and Command3 carry the same captions as ToolStripButton9,
    ''' ToolStripButton11, ToolStripButton12 and ToolStripButton2.
    ''' </summary>
    Friend WithEvents Command12 As System.Windows.Forms.Button
    Friend WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Command11 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Open is the only toolbar button enabled at start.
    ''' </summary>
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
    ''' <summary>
    ''' CheckOnClick is not set on these display buttons, so a click leaves Checked unchanged unless
    ''' code sets it.
    ''' </summary>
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
    ''' <summary>
    ''' ToolTip1 is the only component given the components container in InitializeComponent.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' In the Measure menu, only Frequency (Hz) starts enabled.
    ''' </summary>
    Friend WithEvents MeasureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChemicalShiftppmAndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrequencyHzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ModeAPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeVBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolStripButton13 has the same "Expand" caption as Button4 and also starts disabled.
    ''' </summary>
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripMenuItem1 is "Send to Simulator" and ToolStripMenuItem2 is "Save Points as
    ''' Text...", paired with ToolStripButton15 and ToolStripButton14.
    ''' </summary>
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
    ''' <summary>
    ''' Label16 and Label17 together form the axis caption δ (ppm) just below PictureBox2.
    ''' </summary>
    Friend WithEvents Label16 As Label
    ''' <summary>
    ''' TextBox1 starts with the text "0.8"; how that converts to a number depends on the current
    ''' culture's decimal separator.
    ''' </summary>
    Friend WithEvents TextBox1 As TextBox
    ''' <summary>
    ''' No properties of SaveFileDialog1 are set in InitializeComponent, so it opens with its
    ''' defaults.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' ToolStripButton14 and ToolStripButton15 start disabled, like their File menu counterparts.
    ''' </summary>
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumPointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BigPointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BigPointsLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeAPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeVBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeasureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChemicalShiftppmAndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrequencyHzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        Me.Image4 = New System.Windows.Forms.PictureBox()
        Me.Image5 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.HScrollBar1 = New System.Windows.Forms.HScrollBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Command12 = New System.Windows.Forms.Button()
        Me.Command13 = New System.Windows.Forms.Button()
        Me.Command10 = New System.Windows.Forms.Button()
        Me.Command11 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.List3 = New System.Windows.Forms.ListBox()
        Me.List4 = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.GraphToolStripMenuItem, Me.MeasureToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1195, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripSeparator12, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Enabled = False
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripMenuItem1.Text = "Send to Simulator"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Enabled = False
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripMenuItem2.Text = "Save Points as Text..."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(300, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Enabled = False
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'GraphToolStripMenuItem
        '
        Me.GraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LineToolStripMenuItem, Me.PointsToolStripMenuItem, Me.MediumPointsToolStripMenuItem, Me.BigPointsToolStripMenuItem, Me.BigPointsLineToolStripMenuItem, Me.ModeAPIToolStripMenuItem, Me.ModeVBToolStripMenuItem})
        Me.GraphToolStripMenuItem.Name = "GraphToolStripMenuItem"
        Me.GraphToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.GraphToolStripMenuItem.Text = "&Graph"
        '
        'LineToolStripMenuItem
        '
        Me.LineToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LineToolStripMenuItem.Checked = True
        Me.LineToolStripMenuItem.Enabled = False
        Me.LineToolStripMenuItem.Name = "LineToolStripMenuItem"
        Me.LineToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.LineToolStripMenuItem.Text = "Line"
        '
        'PointsToolStripMenuItem
        '
        Me.PointsToolStripMenuItem.Enabled = False
        Me.PointsToolStripMenuItem.Name = "PointsToolStripMenuItem"
        Me.PointsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.PointsToolStripMenuItem.Text = "Points"
        '
        'MediumPointsToolStripMenuItem
        '
        Me.MediumPointsToolStripMenuItem.Enabled = False
        Me.MediumPointsToolStripMenuItem.Name = "MediumPointsToolStripMenuItem"
        Me.MediumPointsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.MediumPointsToolStripMenuItem.Text = "Medium Points"
        '
        'BigPointsToolStripMenuItem
        '
        Me.BigPointsToolStripMenuItem.Enabled = False
        Me.BigPointsToolStripMenuItem.Name = "BigPointsToolStripMenuItem"
        Me.BigPointsToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.BigPointsToolStripMenuItem.Text = "Big Points"
        '
        'BigPointsLineToolStripMenuItem
        '
        Me.BigPointsLineToolStripMenuItem.Enabled = False
        Me.BigPointsLineToolStripMenuItem.Name = "BigPointsLineToolStripMenuItem"
        Me.BigPointsLineToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.BigPointsLineToolStripMenuItem.Text = "Big Points and Line"
        '
        'ModeAPIToolStripMenuItem
        '
        Me.ModeAPIToolStripMenuItem.Name = "ModeAPIToolStripMenuItem"
        Me.ModeAPIToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ModeAPIToolStripMenuItem.Text = "Mode API"
        '
        'ModeVBToolStripMenuItem
        '
        Me.ModeVBToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ModeVBToolStripMenuItem.Checked = True
        Me.ModeVBToolStripMenuItem.Name = "ModeVBToolStripMenuItem"
        Me.ModeVBToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ModeVBToolStripMenuItem.Text = "Mode VB"
        '
        'MeasureToolStripMenuItem
        '
        Me.MeasureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChemicalShiftppmAndToolStripMenuItem, Me.FrequencyHzToolStripMenuItem, Me.ReferenceToolStripMenuItem})
        Me.MeasureToolStripMenuItem.Name = "MeasureToolStripMenuItem"
        Me.MeasureToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.MeasureToolStripMenuItem.Text = "&Measure"
        '
        'ChemicalShiftppmAndToolStripMenuItem
        '
        Me.ChemicalShiftppmAndToolStripMenuItem.Enabled = False
        Me.ChemicalShiftppmAndToolStripMenuItem.Name = "ChemicalShiftppmAndToolStripMenuItem"
        Me.ChemicalShiftppmAndToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ChemicalShiftppmAndToolStripMenuItem.Text = "Chemical Shift (ppm) and Frequency (Hz)"
        '
        'FrequencyHzToolStripMenuItem
        '
        Me.FrequencyHzToolStripMenuItem.Name = "FrequencyHzToolStripMenuItem"
        Me.FrequencyHzToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.FrequencyHzToolStripMenuItem.Text = "Frequency (Hz)"
        '
        'ReferenceToolStripMenuItem
        '
        Me.ReferenceToolStripMenuItem.Enabled = False
        Me.ReferenceToolStripMenuItem.Name = "ReferenceToolStripMenuItem"
        Me.ReferenceToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ReferenceToolStripMenuItem.Text = "Reference..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator3, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripSeparator4, Me.ToolStripButton13, Me.ToolStripSeparator5, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator6, Me.ToolStripButton5, Me.ToolStripSeparator7, Me.ToolStripButton14, Me.ToolStripSeparator8, Me.ToolStripButton15, Me.ToolStripSeparator9, Me.ToolStripSeparator10, Me.ToolStripLabel1, Me.ToolStripSeparator11})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1195, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripButton1.Text = "Open"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Enabled = False
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripButton2.Text = "Full"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Enabled = False
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButton9.Text = "Zoom In"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Enabled = False
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripButton10.Text = "Zoom Out"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Enabled = False
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButton11.Text = "Y x 1.5"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Enabled = False
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButton12.Text = "Y / 1.5"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.Enabled = False
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton13.Text = "Expand"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton3.Checked = True
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Enabled = False
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripButton3.Text = "Line"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Enabled = False
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton4.Text = "Points"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Enabled = False
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton6.Text = "Medium"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Enabled = False
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(31, 22)
        Me.ToolStripButton7.Text = "Big"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Enabled = False
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripButton8.Text = "Big+Line"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Enabled = False
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripButton5.Text = "Copy"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton14.Enabled = False
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripButton14.Text = "Save Points"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton15.Enabled = False
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(94, 22)
        Me.ToolStripButton15.Text = "To Simulator"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripLabel1.Text = "1H NMR"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Image1)
        Me.Panel1.Controls.Add(Me.Image4)
        Me.Panel1.Controls.Add(Me.Image5)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.HScrollBar1)
        Me.Panel1.Location = New System.Drawing.Point(0, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 515)
        Me.Panel1.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(500, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1, 420)
        Me.Label11.TabIndex = 3
        Me.Label11.Visible = False
        '
        'Image1
        '
        Me.Image1.Location = New System.Drawing.Point(10, 30)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(20, 20)
        Me.Image1.TabIndex = 4
        Me.Image1.TabStop = False
        Me.Image1.Visible = False
        '
        'Image4
        '
        Me.Image4.Location = New System.Drawing.Point(820, 30)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(150, 100)
        Me.Image4.TabIndex = 5
        Me.Image4.TabStop = False
        Me.Image4.Visible = False
        '
        'Image5
        '
        Me.Image5.Location = New System.Drawing.Point(40, 30)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(20, 20)
        Me.Image5.TabIndex = 6
        Me.Image5.TabStop = False
        Me.Image5.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1000, 25)
        Me.Panel3.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Reference: None"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(420, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(7, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(880, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(7, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1000, 420)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(0, 445)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1000, 30)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(485, 478)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(7, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "δ"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(498, 478)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "(ppm)"
        '
        'HScrollBar1
        '
        Me.HScrollBar1.Enabled = False
        Me.HScrollBar1.Location = New System.Drawing.Point(0, 496)
        Me.HScrollBar1.Name = "HScrollBar1"
        Me.HScrollBar1.Size = New System.Drawing.Size(1000, 17)
        Me.HScrollBar1.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1010, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "File:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1010, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(7, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = ""
        '
        'Command12
        '
        Me.Command12.Enabled = False
        Me.Command12.Location = New System.Drawing.Point(1010, 92)
        Me.Command12.Name = "Command12"
        Me.Command12.Size = New System.Drawing.Size(85, 23)
        Me.Command12.TabIndex = 18
        Me.Command12.Text = "Zoom In"
        Me.Command12.UseVisualStyleBackColor = True
        '
        'Command13
        '
        Me.Command13.Enabled = False
        Me.Command13.Location = New System.Drawing.Point(1100, 92)
        Me.Command13.Name = "Command13"
        Me.Command13.Size = New System.Drawing.Size(85, 23)
        Me.Command13.TabIndex = 19
        Me.Command13.Text = "Zoom Out"
        Me.Command13.UseVisualStyleBackColor = True
        '
        'Command10
        '
        Me.Command10.Enabled = False
        Me.Command10.Location = New System.Drawing.Point(1010, 119)
        Me.Command10.Name = "Command10"
        Me.Command10.Size = New System.Drawing.Size(85, 23)
        Me.Command10.TabIndex = 20
        Me.Command10.Text = "Y x 1.5"
        Me.Command10.UseVisualStyleBackColor = True
        '
        'Command11
        '
        Me.Command11.Enabled = False
        Me.Command11.Location = New System.Drawing.Point(1100, 119)
        Me.Command11.Name = "Command11"
        Me.Command11.Size = New System.Drawing.Size(85, 23)
        Me.Command11.TabIndex = 21
        Me.Command11.Text = "Y / 1.5"
        Me.Command11.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.Enabled = False
        Me.Command3.Location = New System.Drawing.Point(1010, 146)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(175, 23)
        Me.Command3.TabIndex = 22
        Me.Command3.Text = "Full Spectrum"
        Me.Command3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(1010, 173)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(175, 23)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "Expand"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1010, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Vertical factor:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(1110, 203)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(75, 20)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.Text = "0.8"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1010, 229)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 23)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Redraw"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1100, 229)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(85, 23)
        Me.Button3.TabIndex = 27
        Me.Button3.Text = "Redraw (VB)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(1010, 256)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(175, 23)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "Read Data From Graph"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(1010, 285)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(175, 95)
        Me.Panel2.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Reading"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Position:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(70, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(7, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(70, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(7, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(70, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(7, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Height (%):"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(70, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(7, 13)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1010, 388)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Files and parameters:"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(1010, 405)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(175, 60)
        Me.ListView1.TabIndex = 38
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'List3
        '
        Me.List3.FormattingEnabled = True
        Me.List3.Location = New System.Drawing.Point(1010, 470)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(175, 43)
        Me.List3.TabIndex = 39
        '
        'List4
        '
        Me.List4.FormattingEnabled = True
        Me.List4.Location = New System.Drawing.Point(1010, 518)
        Me.List4.Name = "List4"
        Me.List4.Size = New System.Drawing.Size(175, 43)
        Me.List4.TabIndex = 40
        '
        'ToolTip1
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1195, 570)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Command12)
        Me.Controls.Add(Me.Command13)
        Me.Controls.Add(Me.Command10)
        Me.Controls.Add(Me.Command11)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.List3)
        Me.Controls.Add(Me.List4)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form2"
        Me.Text = "Spectrum"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
