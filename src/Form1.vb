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
                ' Only Timer1 and Timer2 were constructed with Me.components, so this call
                ' disposes just those two timers and ends their Tick events. Controls are not in
                ' this container.
                components.Dispose()
            End If
        Finally
            ' The base call disposes the form and every control in its Controls tree, including
            ' the nested panels and group boxes. The three file dialogs and the Pic bitmap fields
            ' belong to neither collection, so neither call releases them.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenExampleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenExperimentalSpectrumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplittingDiagramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JHzLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistogramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeakLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExperimentalSpectrumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawingThroughAPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawingThroughVBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeTheNameOfTheHydrogensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeThePositionOfJLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenExperimentalSpectrumToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFormulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox2_1 = New System.Windows.Forms.TextBox()
        Me.TextBox2_2 = New System.Windows.Forms.TextBox()
        Me.TextBox2_3 = New System.Windows.Forms.TextBox()
        Me.TextBox2_4 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox3_1 = New System.Windows.Forms.TextBox()
        Me.TextBox3_2 = New System.Windows.Forms.TextBox()
        Me.TextBox3_3 = New System.Windows.Forms.TextBox()
        Me.TextBox3_4 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBoxJ1_1 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_2 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_3 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_4 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_5 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_6 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_7 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_8 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_9 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ1_10 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_1 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_2 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_3 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_4 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_5 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_6 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_7 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_8 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_9 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ2_10 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_1 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_2 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_3 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_4 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_5 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_6 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_7 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_8 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_9 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ3_10 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_1 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_2 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_3 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_4 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_5 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_6 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_7 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_8 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_9 = New System.Windows.Forms.TextBox()
        Me.TextBoxJ4_10 = New System.Windows.Forms.TextBox()
        Me.ButtonGo = New System.Windows.Forms.Button()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.LabelDecSep = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TrackBar5 = New System.Windows.Forms.TrackBar()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TrackBar6 = New System.Windows.Forms.TrackBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ModeToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1480, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenExampleToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripSeparator1, Me.OpenExperimentalSpectrumToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenExampleToolStripMenuItem
        '
        Me.OpenExampleToolStripMenuItem.Name = "OpenExampleToolStripMenuItem"
        Me.OpenExampleToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.OpenExampleToolStripMenuItem.Text = "Open..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(340, 22)
        Me.ToolStripMenuItem4.Text = "Open Example with Formula and Experimental Spectrum..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(300, 6)
        '
        'OpenExperimentalSpectrumToolStripMenuItem
        '
        Me.OpenExperimentalSpectrumToolStripMenuItem.Name = "OpenExperimentalSpectrumToolStripMenuItem"
        Me.OpenExperimentalSpectrumToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.OpenExperimentalSpectrumToolStripMenuItem.Text = "Open Experimental Spectrum..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(300, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(340, 22)
        Me.ToolStripMenuItem3.Text = "Open Formula..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(300, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.SaveToolStripMenuItem.Text = "Save..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(300, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SplittingDiagramToolStripMenuItem, Me.JHzLabelsToolStripMenuItem, Me.HistogramToolStripMenuItem, Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem, Me.PeakLabelsToolStripMenuItem, Me.ExperimentalSpectrumToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'SplittingDiagramToolStripMenuItem
        '
        Me.SplittingDiagramToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SplittingDiagramToolStripMenuItem.Checked = True
        Me.SplittingDiagramToolStripMenuItem.Name = "SplittingDiagramToolStripMenuItem"
        Me.SplittingDiagramToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.SplittingDiagramToolStripMenuItem.Text = "Splitting Diagram"
        '
        'JHzLabelsToolStripMenuItem
        '
        Me.JHzLabelsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JHzLabelsToolStripMenuItem.Checked = True
        Me.JHzLabelsToolStripMenuItem.Name = "JHzLabelsToolStripMenuItem"
        Me.JHzLabelsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.JHzLabelsToolStripMenuItem.Text = "J (Hz) Labels"
        '
        'HistogramToolStripMenuItem
        '
        Me.HistogramToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HistogramToolStripMenuItem.Checked = True
        Me.HistogramToolStripMenuItem.Name = "HistogramToolStripMenuItem"
        Me.HistogramToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.HistogramToolStripMenuItem.Text = "Histogram"
        '
        'SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem
        '
        Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Checked = True
        Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Name = "SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem"
        Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem.Text = "Simulated Spectrum (Lorentzian/Gaussian Envelope)"
        '
        'PeakLabelsToolStripMenuItem
        '
        Me.PeakLabelsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PeakLabelsToolStripMenuItem.Checked = True
        Me.PeakLabelsToolStripMenuItem.Name = "PeakLabelsToolStripMenuItem"
        Me.PeakLabelsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.PeakLabelsToolStripMenuItem.Text = "Peak Labels"
        '
        'ExperimentalSpectrumToolStripMenuItem
        '
        Me.ExperimentalSpectrumToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExperimentalSpectrumToolStripMenuItem.Checked = True
        Me.ExperimentalSpectrumToolStripMenuItem.Enabled = False
        Me.ExperimentalSpectrumToolStripMenuItem.Name = "ExperimentalSpectrumToolStripMenuItem"
        Me.ExperimentalSpectrumToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.ExperimentalSpectrumToolStripMenuItem.Text = "Experimental Spectrum"
        '
        'ModeToolStripMenuItem
        '
        Me.ModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DrawingThroughAPIToolStripMenuItem, Me.DrawingThroughVBToolStripMenuItem})
        Me.ModeToolStripMenuItem.Name = "ModeToolStripMenuItem"
        Me.ModeToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ModeToolStripMenuItem.Text = "&Mode"
        '
        'DrawingThroughAPIToolStripMenuItem
        '
        Me.DrawingThroughAPIToolStripMenuItem.Name = "DrawingThroughAPIToolStripMenuItem"
        Me.DrawingThroughAPIToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DrawingThroughAPIToolStripMenuItem.Text = "Drawing through API"
        '
        'DrawingThroughVBToolStripMenuItem
        '
        Me.DrawingThroughVBToolStripMenuItem.Name = "DrawingThroughVBToolStripMenuItem"
        Me.DrawingThroughVBToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.DrawingThroughVBToolStripMenuItem.Text = "Drawing through VB"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeTheNameOfTheHydrogensToolStripMenuItem, Me.ChangeThePositionOfJLabelsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'ChangeTheNameOfTheHydrogensToolStripMenuItem
        '
        Me.ChangeTheNameOfTheHydrogensToolStripMenuItem.Name = "ChangeTheNameOfTheHydrogensToolStripMenuItem"
        Me.ChangeTheNameOfTheHydrogensToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.ChangeTheNameOfTheHydrogensToolStripMenuItem.Text = "Change the name of the hydrogens..."
        '
        'ChangeThePositionOfJLabelsToolStripMenuItem
        '
        Me.ChangeThePositionOfJLabelsToolStripMenuItem.Name = "ChangeThePositionOfJLabelsToolStripMenuItem"
        Me.ChangeThePositionOfJLabelsToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.ChangeThePositionOfJLabelsToolStripMenuItem.Text = "Change the position of J labels..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(340, 22)
        Me.ToolStripMenuItem5.Text = "How to install the 'Examples' folder"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripSeparator5, Me.ToolStripButton4, Me.ToolStripSeparator6, Me.ToolStripButton5, Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripSeparator8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1480, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem, Me.OpenExperimentalSpectrumToolStripMenuItem1, Me.OpenFormulaToolStripMenuItem})
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton1.Text = "Open"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.OpenToolStripMenuItem.Text = "Open..."
        '
        'OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem
        '
        Me.OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem.Name = "OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem"
        Me.OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem.Text = "Open Example with Formula and Experimental Spectrum..."
        '
        'OpenExperimentalSpectrumToolStripMenuItem1
        '
        Me.OpenExperimentalSpectrumToolStripMenuItem1.Name = "OpenExperimentalSpectrumToolStripMenuItem1"
        Me.OpenExperimentalSpectrumToolStripMenuItem1.Size = New System.Drawing.Size(340, 22)
        Me.OpenExperimentalSpectrumToolStripMenuItem1.Text = "Open Experimental Spectrum..."
        '
        'OpenFormulaToolStripMenuItem
        '
        Me.OpenFormulaToolStripMenuItem.Name = "OpenFormulaToolStripMenuItem"
        Me.OpenFormulaToolStripMenuItem.Size = New System.Drawing.Size(340, 22)
        Me.OpenFormulaToolStripMenuItem.Text = "Open Formula..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripButton2.Text = "Save"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton3.Text = "Paste"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripButton4.Text = "Copy"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripButton5.Text = "Spectrum Window"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton6.Text = "Title"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(150, 55)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Number of H's"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "N. of H's:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(80, 30)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 20)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.Text = "1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox2_1)
        Me.GroupBox2.Controls.Add(Me.TextBox2_2)
        Me.GroupBox2.Controls.Add(Me.TextBox2_3)
        Me.GroupBox2.Controls.Add(Me.TextBox2_4)
        Me.GroupBox2.Location = New System.Drawing.Point(168, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(215, 55)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Chemical Shifts"
        '
        'TextBox2_1
        '
        Me.TextBox2_1.Location = New System.Drawing.Point(80, 30)
        Me.TextBox2_1.Name = "TextBox2_1"
        Me.TextBox2_1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2_1.TabIndex = 7
        Me.TextBox2_1.Text = "1869.25"
        '
        'TextBox2_2
        '
        Me.TextBox2_2.Location = New System.Drawing.Point(80, 50)
        Me.TextBox2_2.Name = "TextBox2_2"
        Me.TextBox2_2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2_2.TabIndex = 8
        Me.TextBox2_2.Text = ""
        '
        'TextBox2_3
        '
        Me.TextBox2_3.Location = New System.Drawing.Point(80, 70)
        Me.TextBox2_3.Name = "TextBox2_3"
        Me.TextBox2_3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2_3.TabIndex = 9
        Me.TextBox2_3.Text = ""
        '
        'TextBox2_4
        '
        Me.TextBox2_4.Location = New System.Drawing.Point(80, 90)
        Me.TextBox2_4.Name = "TextBox2_4"
        Me.TextBox2_4.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2_4.TabIndex = 10
        Me.TextBox2_4.Text = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox3_1)
        Me.GroupBox3.Controls.Add(Me.TextBox3_2)
        Me.GroupBox3.Controls.Add(Me.TextBox3_3)
        Me.GroupBox3.Controls.Add(Me.TextBox3_4)
        Me.GroupBox3.Location = New System.Drawing.Point(389, 55)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(225, 55)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Number of J's"
        '
        'TextBox3_1
        '
        Me.TextBox3_1.Location = New System.Drawing.Point(180, 30)
        Me.TextBox3_1.Name = "TextBox3_1"
        Me.TextBox3_1.Size = New System.Drawing.Size(35, 20)
        Me.TextBox3_1.TabIndex = 12
        Me.TextBox3_1.Text = "6"
        '
        'TextBox3_2
        '
        Me.TextBox3_2.Location = New System.Drawing.Point(180, 50)
        Me.TextBox3_2.Name = "TextBox3_2"
        Me.TextBox3_2.Size = New System.Drawing.Size(35, 20)
        Me.TextBox3_2.TabIndex = 13
        Me.TextBox3_2.Text = ""
        '
        'TextBox3_3
        '
        Me.TextBox3_3.Location = New System.Drawing.Point(180, 70)
        Me.TextBox3_3.Name = "TextBox3_3"
        Me.TextBox3_3.Size = New System.Drawing.Size(35, 20)
        Me.TextBox3_3.TabIndex = 14
        Me.TextBox3_3.Text = ""
        '
        'TextBox3_4
        '
        Me.TextBox3_4.Location = New System.Drawing.Point(180, 90)
        Me.TextBox3_4.Name = "TextBox3_4"
        Me.TextBox3_4.Size = New System.Drawing.Size(35, 20)
        Me.TextBox3_4.TabIndex = 15
        Me.TextBox3_4.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_1)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_2)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_3)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_4)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_5)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_6)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_7)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_8)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_9)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ1_10)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_1)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_2)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_3)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_4)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_5)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_6)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_7)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_8)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_9)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ2_10)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_1)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_2)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_3)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_4)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_5)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_6)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_7)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_8)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_9)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ3_10)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_1)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_2)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_3)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_4)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_5)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_6)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_7)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_8)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_9)
        Me.GroupBox4.Controls.Add(Me.TextBoxJ4_10)
        Me.GroupBox4.Location = New System.Drawing.Point(620, 55)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(495, 55)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Coupling Constants (Hz)"
        '
        'TextBoxJ1_1
        '
        Me.TextBoxJ1_1.Location = New System.Drawing.Point(40, 30)
        Me.TextBoxJ1_1.Name = "TextBoxJ1_1"
        Me.TextBoxJ1_1.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_1.TabIndex = 17
        Me.TextBoxJ1_1.Text = "5"
        '
        'TextBoxJ1_2
        '
        Me.TextBoxJ1_2.Location = New System.Drawing.Point(85, 30)
        Me.TextBoxJ1_2.Name = "TextBoxJ1_2"
        Me.TextBoxJ1_2.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_2.TabIndex = 18
        Me.TextBoxJ1_2.Text = "3.1"
        '
        'TextBoxJ1_3
        '
        Me.TextBoxJ1_3.Location = New System.Drawing.Point(130, 30)
        Me.TextBoxJ1_3.Name = "TextBoxJ1_3"
        Me.TextBoxJ1_3.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_3.TabIndex = 19
        Me.TextBoxJ1_3.Text = "2.9"
        '
        'TextBoxJ1_4
        '
        Me.TextBoxJ1_4.Location = New System.Drawing.Point(175, 30)
        Me.TextBoxJ1_4.Name = "TextBoxJ1_4"
        Me.TextBoxJ1_4.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_4.TabIndex = 20
        Me.TextBoxJ1_4.Text = "2.8"
        '
        'TextBoxJ1_5
        '
        Me.TextBoxJ1_5.Location = New System.Drawing.Point(220, 30)
        Me.TextBoxJ1_5.Name = "TextBoxJ1_5"
        Me.TextBoxJ1_5.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_5.TabIndex = 21
        Me.TextBoxJ1_5.Text = "0.7"
        '
        'TextBoxJ1_6
        '
        Me.TextBoxJ1_6.Location = New System.Drawing.Point(265, 30)
        Me.TextBoxJ1_6.Name = "TextBoxJ1_6"
        Me.TextBoxJ1_6.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_6.TabIndex = 22
        Me.TextBoxJ1_6.Text = "0.5"
        '
        'TextBoxJ1_7
        '
        Me.TextBoxJ1_7.Location = New System.Drawing.Point(310, 30)
        Me.TextBoxJ1_7.Name = "TextBoxJ1_7"
        Me.TextBoxJ1_7.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_7.TabIndex = 23
        Me.TextBoxJ1_7.Text = ""
        '
        'TextBoxJ1_8
        '
        Me.TextBoxJ1_8.Location = New System.Drawing.Point(355, 30)
        Me.TextBoxJ1_8.Name = "TextBoxJ1_8"
        Me.TextBoxJ1_8.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_8.TabIndex = 24
        Me.TextBoxJ1_8.Text = ""
        '
        'TextBoxJ1_9
        '
        Me.TextBoxJ1_9.Location = New System.Drawing.Point(400, 30)
        Me.TextBoxJ1_9.Name = "TextBoxJ1_9"
        Me.TextBoxJ1_9.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_9.TabIndex = 25
        Me.TextBoxJ1_9.Text = ""
        '
        'TextBoxJ1_10
        '
        Me.TextBoxJ1_10.Location = New System.Drawing.Point(445, 30)
        Me.TextBoxJ1_10.Name = "TextBoxJ1_10"
        Me.TextBoxJ1_10.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ1_10.TabIndex = 26
        Me.TextBoxJ1_10.Text = ""
        '
        'TextBoxJ2_1
        '
        Me.TextBoxJ2_1.Location = New System.Drawing.Point(40, 50)
        Me.TextBoxJ2_1.Name = "TextBoxJ2_1"
        Me.TextBoxJ2_1.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_1.TabIndex = 27
        Me.TextBoxJ2_1.Text = ""
        '
        'TextBoxJ2_2
        '
        Me.TextBoxJ2_2.Location = New System.Drawing.Point(85, 50)
        Me.TextBoxJ2_2.Name = "TextBoxJ2_2"
        Me.TextBoxJ2_2.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_2.TabIndex = 28
        Me.TextBoxJ2_2.Text = ""
        '
        'TextBoxJ2_3
        '
        Me.TextBoxJ2_3.Location = New System.Drawing.Point(130, 50)
        Me.TextBoxJ2_3.Name = "TextBoxJ2_3"
        Me.TextBoxJ2_3.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_3.TabIndex = 29
        Me.TextBoxJ2_3.Text = ""
        '
        'TextBoxJ2_4
        '
        Me.TextBoxJ2_4.Location = New System.Drawing.Point(175, 50)
        Me.TextBoxJ2_4.Name = "TextBoxJ2_4"
        Me.TextBoxJ2_4.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_4.TabIndex = 30
        Me.TextBoxJ2_4.Text = ""
        '
        'TextBoxJ2_5
        '
        Me.TextBoxJ2_5.Location = New System.Drawing.Point(220, 50)
        Me.TextBoxJ2_5.Name = "TextBoxJ2_5"
        Me.TextBoxJ2_5.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_5.TabIndex = 31
        Me.TextBoxJ2_5.Text = ""
        '
        'TextBoxJ2_6
        '
        Me.TextBoxJ2_6.Location = New System.Drawing.Point(265, 50)
        Me.TextBoxJ2_6.Name = "TextBoxJ2_6"
        Me.TextBoxJ2_6.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_6.TabIndex = 32
        Me.TextBoxJ2_6.Text = ""
        '
        'TextBoxJ2_7
        '
        Me.TextBoxJ2_7.Location = New System.Drawing.Point(310, 50)
        Me.TextBoxJ2_7.Name = "TextBoxJ2_7"
        Me.TextBoxJ2_7.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_7.TabIndex = 33
        Me.TextBoxJ2_7.Text = ""
        '
        'TextBoxJ2_8
        '
        Me.TextBoxJ2_8.Location = New System.Drawing.Point(355, 50)
        Me.TextBoxJ2_8.Name = "TextBoxJ2_8"
        Me.TextBoxJ2_8.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_8.TabIndex = 34
        Me.TextBoxJ2_8.Text = ""
        '
        'TextBoxJ2_9
        '
        Me.TextBoxJ2_9.Location = New System.Drawing.Point(400, 50)
        Me.TextBoxJ2_9.Name = "TextBoxJ2_9"
        Me.TextBoxJ2_9.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_9.TabIndex = 35
        Me.TextBoxJ2_9.Text = ""
        '
        'TextBoxJ2_10
        '
        Me.TextBoxJ2_10.Location = New System.Drawing.Point(445, 50)
        Me.TextBoxJ2_10.Name = "TextBoxJ2_10"
        Me.TextBoxJ2_10.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ2_10.TabIndex = 36
        Me.TextBoxJ2_10.Text = ""
        '
        'TextBoxJ3_1
        '
        Me.TextBoxJ3_1.Location = New System.Drawing.Point(40, 70)
        Me.TextBoxJ3_1.Name = "TextBoxJ3_1"
        Me.TextBoxJ3_1.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_1.TabIndex = 37
        Me.TextBoxJ3_1.Text = ""
        '
        'TextBoxJ3_2
        '
        Me.TextBoxJ3_2.Location = New System.Drawing.Point(85, 70)
        Me.TextBoxJ3_2.Name = "TextBoxJ3_2"
        Me.TextBoxJ3_2.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_2.TabIndex = 38
        Me.TextBoxJ3_2.Text = ""
        '
        'TextBoxJ3_3
        '
        Me.TextBoxJ3_3.Location = New System.Drawing.Point(130, 70)
        Me.TextBoxJ3_3.Name = "TextBoxJ3_3"
        Me.TextBoxJ3_3.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_3.TabIndex = 39
        Me.TextBoxJ3_3.Text = ""
        '
        'TextBoxJ3_4
        '
        Me.TextBoxJ3_4.Location = New System.Drawing.Point(175, 70)
        Me.TextBoxJ3_4.Name = "TextBoxJ3_4"
        Me.TextBoxJ3_4.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_4.TabIndex = 40
        Me.TextBoxJ3_4.Text = ""
        '
        'TextBoxJ3_5
        '
        Me.TextBoxJ3_5.Location = New System.Drawing.Point(220, 70)
        Me.TextBoxJ3_5.Name = "TextBoxJ3_5"
        Me.TextBoxJ3_5.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_5.TabIndex = 41
        Me.TextBoxJ3_5.Text = ""
        '
        'TextBoxJ3_6
        '
        Me.TextBoxJ3_6.Location = New System.Drawing.Point(265, 70)
        Me.TextBoxJ3_6.Name = "TextBoxJ3_6"
        Me.TextBoxJ3_6.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_6.TabIndex = 42
        Me.TextBoxJ3_6.Text = ""
        '
        'TextBoxJ3_7
        '
        Me.TextBoxJ3_7.Location = New System.Drawing.Point(310, 70)
        Me.TextBoxJ3_7.Name = "TextBoxJ3_7"
        Me.TextBoxJ3_7.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_7.TabIndex = 43
        Me.TextBoxJ3_7.Text = ""
        '
        'TextBoxJ3_8
        '
        Me.TextBoxJ3_8.Location = New System.Drawing.Point(355, 70)
        Me.TextBoxJ3_8.Name = "TextBoxJ3_8"
        Me.TextBoxJ3_8.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_8.TabIndex = 44
        Me.TextBoxJ3_8.Text = ""
        '
        'TextBoxJ3_9
        '
        Me.TextBoxJ3_9.Location = New System.Drawing.Point(400, 70)
        Me.TextBoxJ3_9.Name = "TextBoxJ3_9"
        Me.TextBoxJ3_9.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_9.TabIndex = 45
        Me.TextBoxJ3_9.Text = ""
        '
        'TextBoxJ3_10
        '
        Me.TextBoxJ3_10.Location = New System.Drawing.Point(445, 70)
        Me.TextBoxJ3_10.Name = "TextBoxJ3_10"
        Me.TextBoxJ3_10.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ3_10.TabIndex = 46
        Me.TextBoxJ3_10.Text = ""
        '
        'TextBoxJ4_1
        '
        Me.TextBoxJ4_1.Location = New System.Drawing.Point(40, 90)
        Me.TextBoxJ4_1.Name = "TextBoxJ4_1"
        Me.TextBoxJ4_1.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_1.TabIndex = 47
        Me.TextBoxJ4_1.Text = ""
        '
        'TextBoxJ4_2
        '
        Me.TextBoxJ4_2.Location = New System.Drawing.Point(85, 90)
        Me.TextBoxJ4_2.Name = "TextBoxJ4_2"
        Me.TextBoxJ4_2.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_2.TabIndex = 48
        Me.TextBoxJ4_2.Text = ""
        '
        'TextBoxJ4_3
        '
        Me.TextBoxJ4_3.Location = New System.Drawing.Point(130, 90)
        Me.TextBoxJ4_3.Name = "TextBoxJ4_3"
        Me.TextBoxJ4_3.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_3.TabIndex = 49
        Me.TextBoxJ4_3.Text = ""
        '
        'TextBoxJ4_4
        '
        Me.TextBoxJ4_4.Location = New System.Drawing.Point(175, 90)
        Me.TextBoxJ4_4.Name = "TextBoxJ4_4"
        Me.TextBoxJ4_4.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_4.TabIndex = 50
        Me.TextBoxJ4_4.Text = ""
        '
        'TextBoxJ4_5
        '
        Me.TextBoxJ4_5.Location = New System.Drawing.Point(220, 90)
        Me.TextBoxJ4_5.Name = "TextBoxJ4_5"
        Me.TextBoxJ4_5.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_5.TabIndex = 51
        Me.TextBoxJ4_5.Text = ""
        '
        'TextBoxJ4_6
        '
        Me.TextBoxJ4_6.Location = New System.Drawing.Point(265, 90)
        Me.TextBoxJ4_6.Name = "TextBoxJ4_6"
        Me.TextBoxJ4_6.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_6.TabIndex = 52
        Me.TextBoxJ4_6.Text = ""
        '
        'TextBoxJ4_7
        '
        Me.TextBoxJ4_7.Location = New System.Drawing.Point(310, 90)
        Me.TextBoxJ4_7.Name = "TextBoxJ4_7"
        Me.TextBoxJ4_7.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_7.TabIndex = 53
        Me.TextBoxJ4_7.Text = ""
        '
        'TextBoxJ4_8
        '
        Me.TextBoxJ4_8.Location = New System.Drawing.Point(355, 90)
        Me.TextBoxJ4_8.Name = "TextBoxJ4_8"
        Me.TextBoxJ4_8.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_8.TabIndex = 54
        Me.TextBoxJ4_8.Text = ""
        '
        'TextBoxJ4_9
        '
        Me.TextBoxJ4_9.Location = New System.Drawing.Point(400, 90)
        Me.TextBoxJ4_9.Name = "TextBoxJ4_9"
        Me.TextBoxJ4_9.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_9.TabIndex = 55
        Me.TextBoxJ4_9.Text = ""
        '
        'TextBoxJ4_10
        '
        Me.TextBoxJ4_10.Location = New System.Drawing.Point(445, 90)
        Me.TextBoxJ4_10.Name = "TextBoxJ4_10"
        Me.TextBoxJ4_10.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxJ4_10.TabIndex = 56
        Me.TextBoxJ4_10.Text = ""
        '
        'ButtonGo
        '
        Me.ButtonGo.Location = New System.Drawing.Point(1125, 60)
        Me.ButtonGo.Name = "ButtonGo"
        Me.ButtonGo.Size = New System.Drawing.Size(60, 40)
        Me.ButtonGo.TabIndex = 57
        Me.ButtonGo.Text = "Go"
        Me.ButtonGo.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(1200, 52)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(200, 120)
        Me.PictureBox8.TabIndex = 58
        Me.PictureBox8.TabStop = False
        '
        'LabelDecSep
        '
        Me.LabelDecSep.AutoSize = True
        Me.LabelDecSep.Location = New System.Drawing.Point(1420, 55)
        Me.LabelDecSep.Name = "LabelDecSep"
        Me.LabelDecSep.Size = New System.Drawing.Size(22, 13)
        Me.LabelDecSep.TabIndex = 59
        Me.LabelDecSep.Text = "2.3"
        Me.LabelDecSep.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(1420, 75)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(50, 30)
        Me.ListBox1.TabIndex = 60
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(1420, 110)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(50, 30)
        Me.ListBox2.TabIndex = 61
        Me.ListBox2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(1405, 55)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(10, 20)
        Me.Button1.TabIndex = 62
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1405, 77)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(10, 20)
        Me.Button2.TabIndex = 63
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1405, 99)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(10, 20)
        Me.Button3.TabIndex = 64
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(1405, 121)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(10, 20)
        Me.Button4.TabIndex = 65
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1405, 143)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(10, 20)
        Me.Button5.TabIndex = 66
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(1445, 150)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(10, 30)
        Me.PictureBox6.TabIndex = 67
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(1460, 150)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(10, 30)
        Me.PictureBox7.TabIndex = 68
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.TrackBar5)
        Me.Panel6.Controls.Add(Me.PictureBox5)
        Me.Panel6.Location = New System.Drawing.Point(5, 175)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(65, 470)
        Me.Panel6.TabIndex = 69
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Diagram"
        '
        'TrackBar5
        '
        Me.TrackBar5.Location = New System.Drawing.Point(0, 25)
        Me.TrackBar5.Maximum = 40
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar5.Size = New System.Drawing.Size(45, 440)
        Me.TrackBar5.TabIndex = 71
        Me.TrackBar5.TickFrequency = 4
        Me.TrackBar5.Value = 24
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(45, 25)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(18, 440)
        Me.PictureBox5.TabIndex = 72
        Me.PictureBox5.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LabelTitle)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(75, 175)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1055, 470)
        Me.Panel1.TabIndex = 73
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(450, 5)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(100, 16)
        Me.LabelTitle.TabIndex = 74
        Me.LabelTitle.Text = "Title"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.PictureBox1.Location = New System.Drawing.Point(5, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1041, 430)
        Me.PictureBox1.TabIndex = 75
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1051, 440)
        Me.PictureBox2.TabIndex = 76
        Me.PictureBox2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.TrackBar1)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Location = New System.Drawing.Point(75, 650)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1055, 50)
        Me.Panel4.TabIndex = 77
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(300, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Horizontal Scale"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(400, 3)
        Me.TrackBar1.Maximum = 50
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(400, 45)
        Me.TrackBar1.TabIndex = 79
        Me.TrackBar1.TickFrequency = 5
        Me.TrackBar1.Value = 10
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(805, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 80
        Me.Label14.Text = "(px/Hz)"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.TrackBar2)
        Me.Panel5.Controls.Add(Me.PictureBox3)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Location = New System.Drawing.Point(1135, 175)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(260, 470)
        Me.Panel5.TabIndex = 81
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "Amplitude"
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(0, 25)
        Me.TrackBar2.Maximum = 1000
        Me.TrackBar2.Minimum = 10
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar2.Size = New System.Drawing.Size(45, 440)
        Me.TrackBar2.TabIndex = 83
        Me.TrackBar2.TickFrequency = 50
        Me.TrackBar2.Value = 200
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(45, 25)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 440)
        Me.PictureBox3.TabIndex = 84
        Me.PictureBox3.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.TrackBar3)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(75, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(180, 100)
        Me.Panel2.TabIndex = 85
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 86
        Me.Label13.Text = "Line Shape"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 87
        Me.Label2.Text = "Gaussian"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(115, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Lorentzian"
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(3, 38)
        Me.TrackBar3.Maximum = 100
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(170, 45)
        Me.TrackBar3.TabIndex = 89
        Me.TrackBar3.TickFrequency = 10
        Me.TrackBar3.Value = 50
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 90
        Me.Label5.Text = "50 %"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(140, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 91
        Me.Label6.Text = "50 %"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.TrackBar4)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(75, 135)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(180, 100)
        Me.Panel3.TabIndex = 92
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 93
        Me.Label9.Text = "Width at half height"
        '
        'TrackBar4
        '
        Me.TrackBar4.Location = New System.Drawing.Point(3, 25)
        Me.TrackBar4.Maximum = 50
        Me.TrackBar4.Minimum = 1
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(170, 45)
        Me.TrackBar4.TabIndex = 94
        Me.TrackBar4.TickFrequency = 5
        Me.TrackBar4.Value = 10
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(70, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "1 Hz"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.TrackBar6)
        Me.Panel7.Controls.Add(Me.PictureBox4)
        Me.Panel7.Location = New System.Drawing.Point(1400, 175)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(70, 470)
        Me.Panel7.TabIndex = 96
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 97
        Me.Label12.Text = "Exp. Amp."
        '
        'TrackBar6
        '
        Me.TrackBar6.Location = New System.Drawing.Point(0, 25)
        Me.TrackBar6.Maximum = 1000
        Me.TrackBar6.Minimum = 10
        Me.TrackBar6.Name = "TrackBar6"
        Me.TrackBar6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar6.Size = New System.Drawing.Size(45, 440)
        Me.TrackBar6.TabIndex = 98
        Me.TrackBar6.TickFrequency = 50
        Me.TrackBar6.Value = 200
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(45, 25)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 440)
        Me.PictureBox4.TabIndex = 99
        Me.PictureBox4.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'SaveFileDialog1
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1480, 705)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ButtonGo)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.LabelDecSep)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "CalmeVio"
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Both Options items are plain entries with no Checked state, unlike the six View items, which
    ''' all start checked.
    ''' </summary>
    Friend WithEvents ChangeTheNameOfTheHydrogensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangeThePositionOfJLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This trackbar is vertical with a range of 0 to 40. It starts at 24 with a tick every 4
    ''' steps, which gives 11 ticks from 0 to 40. Its 440 px height matches PictureBox5 beside it in
    ''' Panel6.
    ''' </summary>
    Friend WithEvents TrackBar5 As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Each dialog returns DialogResult.OK only when the user confirms. On Cancel the FileName
    ''' property must not be trusted as a new selection.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' No FileName is set for this dialog. The two open dialogs instead start with their own names,
    ''' OpenFileDialog1 and OpenFileDialog2, as FileName, and that text shows in the file box unless
    ''' a handler clears it first.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The File menu and the toolbar Open drop-down carry pairs with the same text. This item pairs
    ''' with OpenToolStripMenuItem, ToolStripMenuItem4 with
    ''' OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem,
    ''' OpenExperimentalSpectrumToolStripMenuItem with its copy ending in 1, and ToolStripMenuItem3
    ''' with OpenFormulaToolStripMenuItem.
    ''' </summary>
    Friend WithEvents OpenExampleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExperimentalSpectrumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name this is a ToolStripSeparator, and so is ToolStripMenuItem2.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ListBox1, ListBox2, LabelDecSep, Button1 to Button5, PictureBox6 and PictureBox7 are all
    ''' created with Visible set to False, so they appear only if code shows them.
    ''' </summary>
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This trackbar has the same settings as TrackBar2: a range of 10 to 1000, a start of 200 and
    ''' a tick every 50. Because the minimum is 10, the value never reaches zero.
    ''' </summary>
    Friend WithEvents TrackBar6 As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Label7 sits beside TrackBar1, which has a range of 1 to 50 and starts at 10. Label14 gives
    ''' the unit text.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Button1 to Button5 are each 10 by 20 px. They are stacked at x 1405 from y 55 to y 143, 22
    ''' px apart.
    ''' </summary>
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
    ''' <summary>
    ''' AutoSize is on, so the size written here is replaced by one computed from the text and font.
    ''' In Panel1, PictureBox1 is added before PictureBox2 and so sits in front of it. PictureBox2
    ''' (1051 by 440 at 0,25) is 10 px larger each way than PictureBox1 (1041 by 430 at 5,30), which
    ''' leaves a 5 px strip of PictureBox2 visible on every side.
    ''' </summary>
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' This is a drop-down button, and its DropDownItems hold the four Open entries.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExampleWithFormulaAndWithExperimentalSpectrumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenExperimentalSpectrumToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFormulaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Buttons 2 to 6 read Save, Paste, Copy, Spectrum Window and Title, in that order. So the
    ''' toolbar puts Paste before Copy, while the Edit menu lists Copy first.
    ''' </summary>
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
    ''' <summary>
    ''' Timer1 ticks every 100 ms and Timer2 every 500 ms. Neither is enabled in
    ''' InitializeComponent, so both stay stopped until code starts them.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

    ''' <summary>
    ''' New TextBox(4) {} gives upper bound 4, so there are five slots, indices 0 to 4. The designer
    ''' fields are numbered from 1 (TextBox2_1 to TextBox2_4), so slot 0 has no matching designer
    ''' field. Every slot is Nothing until assigned.
    ''' </summary>
    Private TextBox2() As TextBox = New TextBox(4) {}
    ''' <summary>
    ''' This array uses the same five slots and one-based numbering as TextBox2, with slots 1 to 4
    ''' matching TextBox3_1 to TextBox3_4.
    ''' </summary>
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
    ''' <summary>
    ''' Label3 and LabelH each have five slots, indices 0 to 4, and every slot is Nothing until a
    ''' label is created for it.
    ''' </summary>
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
