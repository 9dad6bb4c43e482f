Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxJ3_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ2_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelDecSep As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonGo As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplittingDiagramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JHzLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistogramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulatedSpectrumLorentzianGaussianEnvelopeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeakLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExperimentalSpectrumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawingThroughAPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DrawingThroughVBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
