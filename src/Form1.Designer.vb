Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ1_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ4_1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxJ3_3 As System.Windows.Forms.TextBox
End Class
