<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' disposing is False on the finalizer path. Managed objects must not be touched then,
            ' so components are released only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ChangeTheNameOfTheHydrogensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeThePositionOfJLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Each dialog returns DialogResult.OK only when the user confirms. On Cancel the FileName
    ''' property must not be trusted as a new selection.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenExampleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExperimentalSpectrumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar6 As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly. It must stay short, because it blocks painting and input while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExperimentalSpectrumToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFormulaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' New TextBox(4) {} gives upper bound 4, so there are five slots, indices 0 to 4. The designer
    ''' fields are numbered from 1 (TextBox2_1 to TextBox2_4), so slot 0 has no matching designer
    ''' field. Every slot is Nothing until assigned.
    ''' </summary>
    Private TextBox2() As TextBox = New TextBox(4) {}
    Private TextBox3() As TextBox = New TextBox(4) {}
    ''' <summary>
    ''' This is a 5 by 11 grid, indices (0..4, 0..10). The designer J boxes run from J1 to J4 and
    ''' from _1 to _10, so row 0 and column 0 have no designer field. For example, TextBoxJ3_7 can
    ''' only sit at (3, 7) if the one-based names are kept. Unassigned cells stay Nothing.
    ''' </summary>
    Private TextBoxJ(,) As TextBox = New TextBox(4, 10) {}
    ''' <summary>
    ''' In VB, Label2_1(4) sets the upper bound, not the count, so this holds five labels. None
    ''' exist yet; each must be created and added to a container before it can be shown.
    ''' </summary>
    Private Label2_1(4) As Label
    Private Label2_2(4) As Label
    Private Label3(4) As Label
    Private LabelH(4) As Label
    ''' <summary>
    ''' Eleven slots, indices 0 to 10, which match the 0..10 second dimension of TextBoxJ.
    ''' </summary>
    Private LabelJ(10) As Label
    ''' <summary>
    ''' Int16 holds at most 32767. Any count stored here must stay within that range and within the
    ''' array bounds above (10 for the J dimension).
    ''' </summary>
    Private NJMax As Int16
    ''' <summary>
    ''' Each Bitmap holds a GDI+ handle. When one of these fields is replaced, the previous bitmap
    ''' should be disposed first, or its handle stays alive until finalization.
    ''' </summary>
    Private Pic2 As Bitmap
    Private Pic3 As Bitmap
    Private Pic4 As Bitmap
    Private Pic5 As Bitmap
    Private Pic8 As Bitmap

    ''' <summary>
    ''' InitializeComponent must run before any control is touched. All WithEvents fields are
    ''' Nothing until then, and their Handles wiring attaches only when each field is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
