' Sets up the spectrum window and drives step-by-step entry of a spin system: how many protons,
' each proton's chemical shift, how many J couplings each has, and the J values. Form1_Load sizes
' the bitmaps, draws a frame, fills the 1-based control arrays and creates the row and column
' labels. It then loads a one-proton example through OpeningExample and calls Go, so those arrays
' must be filled first. Each Enter key press checks one box, stores its value in the shared arrays
' (NH, ChemShiftH, NJ, NJMax, J) and moves focus on, revealing GroupBox3 and then GroupBox4 as
' each stage is completed.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The End statement stops the whole process at once, including any running timers, rather than
    ''' letting the form close normally.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub


    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Pic2 is not attached to PictureBox2 here; that happens after the frame is drawn on it.
        ' Pic1 is created later because PictureBox1's width is changed first.
        Pic2 = New Bitmap(PictureBox2.Width, PictureBox2.Height)
        Pic3 = New Bitmap(PictureBox3.Width, PictureBox3.Height)
        Pic4 = New Bitmap(PictureBox4.Width, PictureBox4.Height)
        Pic5 = New Bitmap(PictureBox5.Width, PictureBox5.Height)
        PictureBox3.Image = Pic3
        PictureBox4.Image = Pic4
        PictureBox5.Image = Pic5

        ' The width is fixed before the frame below and Pic1 are built, because both take their
        ' size from PictureBox1.Width.
        PictureBox1.Width = 1041

        Dim GrContour As Graphics
        Dim Index As Integer

        ' With these settings a tip appears after 1 s, stays for 10 s and takes 0.5 s between
        ' controls; ShowAlways shows it even when the form is not active.
        Dim ToolTip1 As New ToolTip
        ToolTip1.AutoPopDelay = 10000
        ToolTip1.InitialDelay = 1000
        ToolTip1.ReshowDelay = 500
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(LabelTitle, "Double Click me to change the spectrum title.")
        ToolTip1.SetToolTip(TrackBar3, "Changing this ratio will change slightly the shape of the peaks." & vbCrLf & "Try it and see what happens.")
        ToolTip1.SetToolTip(TrackBar4, "The width at half height represents the resolution of the spectrometer")

        ' ToolTip will be Displayed when mouse is overLabel

        GrContour = System.Drawing.Graphics.FromImage(Pic2)
        ' The frame is drawn in PictureBox2's coordinates, so a background clear comes first to
        ' keep lines from earlier drawing out of the bitmap.
        GrContour.Clear(PictureBox2.BackColor)

        ' Converts PictureBox1's form position into PictureBox2's local pixels and steps one pixel
        ' outward. The four lines run up the left edge, along the top, down the right and back
        ' along the bottom. Example: PictureBox1.Left 60 and PictureBox2.Left 20 give X1 = 39.
        ' PictureBox1 then covers local x 40 to 1080, and the right edge is drawn at 39 + 1041 + 1
        ' = 1081. Any part that falls outside Pic2 is clipped.
        Dim X1 As Short = PictureBox1.Left - PictureBox2.Left - 1
        Dim X2 As Short = X1
        Dim Y1 As Short = PictureBox1.Top + PictureBox1.Height - PictureBox2.Top - 1
        Dim Y2 As Short = PictureBox1.Top - PictureBox2.Top - 1
        GrContour.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        Y1 = Y2
        X2 = X1 + PictureBox1.Width + 1
        GrContour.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        X1 = X2
        Y2 = Y1 + PictureBox1.Height + 1
        GrContour.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        Y1 = Y2
        X2 = PictureBox1.Left - PictureBox2.Left - 1
        GrContour.DrawLine(Pens.Black, X1, Y1, X2, Y2)
        ' The Graphics object is disposed before the bitmap is handed to the PictureBox.
        GrContour.Dispose()
        PictureBox2.Image = Pic2
        PictureBox2.Refresh()

        SoAPI = False
        ' Putting the Double 2.3 into Text formats it with the current culture, so the second
        ' character is the decimal separator in use: "2.3" gives "." and "2,3" gives ",".
        ' WrongDecSep gets the other symbol; if the separator is neither, WrongDecSep is left as
        ' it was.
        LabelDecSep.Text = 2.3
        DecSep = Mid(LabelDecSep.Text, 2, 1)

        If DecSep = "," Then
            WrongDecSep = "."
        ElseIf DecSep = "." Then
            WrongDecSep = ","
        End If

        ' Starting display settings for the spectrum; MultVExp takes TrackBar6's designer value.
        ShowLabelJ = True
        ShowSplitDiagram = True
        ShowLorGau = True
        ShowPeakLabels = True
        ShowExpSpec = True
        LabelJForced = False
        GauLorRatio = 0.5
        Lmeio = 1
        MultVExp = TrackBar6.Value

        Pic1 = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        PictureBox1.Image = Pic1


        ' The control arrays are used from index 1, so a proton number (1 to 4) and a coupling
        ' number (1 to 10) index them directly. Index 0 is not used.
        TextBox2(1) = TextBox2_1
        TextBox2(2) = TextBox2_2
        TextBox2(3) = TextBox2_3
        TextBox2(4) = TextBox2_4

        TextBox3(1) = TextBox3_1
        TextBox3(2) = TextBox3_2
        TextBox3(3) = TextBox3_3
        TextBox3(4) = TextBox3_4

        TextBoxJ(1, 1) = TextBoxJ1_1
        TextBoxJ(1, 2) = TextBoxJ1_2
        TextBoxJ(1, 3) = TextBoxJ1_3
        TextBoxJ(1, 4) = TextBoxJ1_4
        TextBoxJ(1, 5) = TextBoxJ1_5
        TextBoxJ(1, 6) = TextBoxJ1_6
        TextBoxJ(1, 7) = TextBoxJ1_7
        TextBoxJ(1, 8) = TextBoxJ1_8
        TextBoxJ(1, 9) = TextBoxJ1_9
        TextBoxJ(1, 10) = TextBoxJ1_10

        TextBoxJ(2, 1) = TextBoxJ2_1
        TextBoxJ(2, 2) = TextBoxJ2_2
        TextBoxJ(2, 3) = TextBoxJ2_3
        TextBoxJ(2, 4) = TextBoxJ2_4
        TextBoxJ(2, 5) = TextBoxJ2_5
        TextBoxJ(2, 6) = TextBoxJ2_6
        TextBoxJ(2, 7) = TextBoxJ2_7
        TextBoxJ(2, 8) = TextBoxJ2_8
        TextBoxJ(2, 9) = TextBoxJ2_9
        TextBoxJ(2, 10) = TextBoxJ2_10

        TextBoxJ(3, 1) = TextBoxJ3_1
        TextBoxJ(3, 2) = TextBoxJ3_2
        TextBoxJ(3, 3) = TextBoxJ3_3
        TextBoxJ(3, 4) = TextBoxJ3_4
        TextBoxJ(3, 5) = TextBoxJ3_5
        TextBoxJ(3, 6) = TextBoxJ3_6
        TextBoxJ(3, 7) = TextBoxJ3_7
        TextBoxJ(3, 8) = TextBoxJ3_8
        TextBoxJ(3, 9) = TextBoxJ3_9
        TextBoxJ(3, 10) = TextBoxJ3_10

        TextBoxJ(4, 1) = TextBoxJ4_1
        TextBoxJ(4, 2) = TextBoxJ4_2
        TextBoxJ(4, 3) = TextBoxJ4_3
        TextBoxJ(4, 4) = TextBoxJ4_4
        TextBoxJ(4, 5) = TextBoxJ4_5
        TextBoxJ(4, 6) = TextBoxJ4_6
        TextBoxJ(4, 7) = TextBoxJ4_7
        TextBoxJ(4, 8) = TextBoxJ4_8
        TextBoxJ(4, 9) = TextBoxJ4_9
        TextBoxJ(4, 10) = TextBoxJ4_10

        ' Default proton names; OpeningExample replaces NameH(1) straight afterwards.
        NameH(1) = "H1"
        NameH(2) = "H2"
        NameH(3) = "H3"
        NameH(4) = "H4"

        ' Rows are 20 px apart starting at 33, so row 4 sits at 93. This matches the group heights
        ' used elsewhere, which are 35 + 20 × NH (55 for one proton, 115 for four).
        For Index = 1 To 4
            Label2_1(Index) = New Label()
            Label2_1(Index).Text = NameH(Index) & " :"
            Label2_1(Index).Top = 33 + (Index - 1) * 20
            Label2_1(Index).Left = 50
            Label2_1(Index).AutoSize = True
            GroupBox2.Controls.Add(Label2_1(Index))

            Label2_2(Index) = New Label()
            Label2_2(Index).Text = "Hz"
            Label2_2(Index).Top = 33 + (Index - 1) * 20
            Label2_2(Index).Left = 185
            Label2_2(Index).AutoSize = True
            GroupBox2.Controls.Add(Label2_2(Index))

            Label3(Index) = New Label()
            Label3(Index).Text = "For " & NameH(Index) & ":"
            Label3(Index).Top = 33 + (Index - 1) * 20
            Label3(Index).Left = 130
            Label3(Index).AutoSize = True
            GroupBox3.Controls.Add(Label3(Index))

            LabelH(Index) = New Label()
            LabelH(Index).Text = NameH(Index) & ":"
            LabelH(Index).Top = 33 + (Index - 1) * 20
            LabelH(Index).Left = 10
            LabelH(Index).AutoSize = True
            GroupBox4.Controls.Add(LabelH(Index))
        Next

        ' Column headers for the couplings are 45 px apart from x = 40, so J10 is placed at 445.
        For Index = 1 To 10
            LabelJ(Index) = New Label()
            LabelJ(Index).Text = "J" & Index
            LabelJ(Index).Top = 15
            LabelJ(Index).Left = 40 + (Index - 1) * 45
            LabelJ(Index).AutoSize = True
            GroupBox4.Controls.Add(LabelJ(Index))
        Next

        ' The order matters: OpeningExample writes to the labels and arrays created above. Timer1
        ' is enabled only after Go has run.
        OpeningExample()
        Go()
        Timer1.Enabled = True
        Panel7.Visible = False

    End Sub

    ''' <summary>
    ''' Loads the example directly into the shared values (NH = 1, one shift, six couplings) instead
    ''' of going through the Enter-key handlers. It hides J boxes 7 to 10 for proton 1 and every box
    ''' for protons 2 to 4, then collapses the groups to the one-row height.
    ''' </summary>
    Sub OpeningExample()
        Dim IndexJ As Short
        Dim IndexH As Short

        TituloEsp = "15-Deoxygoyazensolide (Example 1/H7)"
        LabelTitle.Text = TituloEsp
        ' The "/" gives a Double, which is rounded when assigned to Left. Example: widths 1041 and
        ' 200 give 420.5, which becomes 420.
        LabelTitle.Left = PictureBox1.Left + (PictureBox1.Width - LabelTitle.Width) / 2

        NH = 1
        TextBox1.Text = NH
        NameH(1) = "H7"
        Label2_1(1).Text = NameH(1) & " :"
        Label3(1).Text = "For " & NameH(1) & ":"
        LabelH(1).Text = NameH(1) & ":"

        ChemShiftH(1) = 1869.25

        NJ(1) = 6

        J(1, 1) = 5
        J(1, 2) = 3.1
        J(1, 3) = 2.9
        J(1, 4) = 2.8
        J(1, 5) = 0.7
        J(1, 6) = 0.5


        ' Column headers 1 to 6 stay visible to match the six couplings set above.
        For IndexJ = 7 To 10
            TextBoxJ(1, IndexJ).Visible = False
            LabelJ(IndexJ).Visible = False
        Next

        For IndexH = 2 To 4
            TextBox2(IndexH).Visible = False
            TextBox3(IndexH).Visible = False
            For IndexJ = 1 To 10
                TextBoxJ(IndexH, IndexJ).Visible = False
            Next
        Next

        GroupBox2.Height = 55
        GroupBox3.Height = 55
        GroupBox4.Height = 55

        ' If adding the formula picture raises an error (for example, the file is absent), control
        ' jumps to NaoMostra. Otherwise Exit Sub skips that block.
        On Error GoTo NaoMostra
        ExamplePictureAdd(My.Application.Info.DirectoryPath & "\Examples\1a_15-Deoxygoyazensolide (Example 1a)\Formula.emf")
        Exit Sub

NaoMostra:
        ' Pending window messages are processed before Timer2 is started.
        My.Application.DoEvents()
        Timer2.Enabled = True

    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Only Enter acts, since its character code 13 equals Keys.Return; other keys go into the
        ' box as typed. All the KeyPress handlers below use the same test.
        If Asc(e.KeyChar) = Keys.Return Then TextBox1_KeyPress13()
    End Sub
    ''' <summary>
    ''' Restarts entry from the proton count. Val turns non-numeric text into 0, and the count is
    ''' clamped to 1..4, so "0" or "abc" become 1 and "7" becomes 4. The clamped value is written
    ''' back so the box shows what is used.
    ''' </summary>
    Sub TextBox1_KeyPress13()
        Dim ControlItem As Object
        Dim IndexH As Short

        NH = Val(TextBox1.Text)

        If NH < 1 Then NH = 1
        If NH > 4 Then NH = 4

        TextBox1.Text = NH

        Select Case NH
            Case 4
                GroupBox2.Height = 115
                GroupBox3.Height = 115
                GroupBox4.Height = 115

            Case 3
                GroupBox2.Height = 95
                GroupBox3.Height = 95
                GroupBox4.Height = 95

            Case 2
                GroupBox2.Height = 75
                GroupBox3.Height = 75
                GroupBox4.Height = 75

            Case 1
                GroupBox2.Height = 55
                GroupBox3.Height = 55
                GroupBox4.Height = 55

        End Select

        ' Each control is reached late-bound through Object, which is why the lower-case "visible"
        ' still works. Everything in GroupBox4, including J boxes and headers, is hidden so that
        ' TextBox3_KeyPress can show them again per proton.
        For Each ControlItem In GroupBox4.Controls
            ControlItem.visible = False
        Next

        ' NJMax only grows in TextBox3_KeyPress, so this is the one place where it starts again
        ' from zero.
        NJMax = 0

        GroupBox2.Visible = True
        GroupBox3.Visible = False
        GroupBox4.Visible = False


        For IndexH = 1 To NH
            Label2_1(IndexH).Visible = True
            TextBox2(IndexH).Visible = True
            Label2_2(IndexH).Visible = True
            TextBox3(IndexH).Visible = True
            Label3(IndexH).Visible = True
            LabelH(IndexH).Visible = True
        Next

        ' Rows past the new count lose their text and their stored shift. NJ and J for those
        ' protons are not reset here.
        For IndexH = NH + 1 To 4
            Label2_1(IndexH).Visible = False
            TextBox2(IndexH).Text = ""
            ChemShiftH(IndexH) = 0
            TextBox2(IndexH).Visible = False
            Label2_2(IndexH).Visible = False
            TextBox3(IndexH).Text = ""
            TextBox3(IndexH).Visible = False
            Label3(IndexH).Visible = False
            LabelH(IndexH).Visible = False
        Next
        TextBox2(1).Focus()

    End Sub

    ''' <summary>
    ''' Handles Enter in the chemical-shift box of proton Index. The text goes through CorrigeDecSep
    ''' in a local string and the result is written back to the box. Only text that ÉVálido accepts
    ''' is stored; on failure focus stays on the box and nothing changes.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal Index As Short)
        Dim Mensagem As String

        Mensagem = "This Chemical Shift was not correctly typed. Please revise!"

        Dim TextBox2Text As String
        TextBox2Text = TextBox2(Index).Text
        CorrigeDecSep(TextBox2Text)
        TextBox2(Index).Text = TextBox2Text

        If ÉVálido(TextBox2Text) Then
            ' Reads the box text again, which matches the checked string after the write-back, and
            ' converts it implicitly to the shift.
            ChemShiftH(Index) = TextBox2(Index).Text
        Else
            MsgBox(Mensagem, , "Error!")
            TextBox2(Index).Focus()
            Exit Sub
        End If

        ' Moves to the next proton's shift; after the last one, the coupling-count group is shown
        ' and entry continues there.
        If NH > Index Then
            TextBox2(Index + 1).Focus()
        Else
            GroupBox3.Visible = True
            TextBox3(1).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each proton's shift box passes its own fixed index to the shared routine.
    ''' </summary>
    Private Sub TextBox2_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2_1.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox2_KeyPress(1)
    End Sub
    Private Sub TextBox2_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2_2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox2_KeyPress(2)
    End Sub
    Private Sub TextBox2_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2_3.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox2_KeyPress(3)
    End Sub
    Private Sub TextBox2_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2_4.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox2_KeyPress(4)
    End Sub

    ''' <summary>
    ''' Handles Enter in the coupling-count box of proton Index. The value is converted with CInt,
    ''' which rounds, so "2.5" becomes 2. It is then clamped to 0..10 and written back. Only that
    ''' proton's first NJ boxes are shown.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal Index As Short)
        Dim EncontrouJVazio As Boolean = False
        Dim IndexJ As Short
        Dim Mensagem As String

        If Not ÉVálido(TextBox3(Index).Text) Then
            Mensagem = "This Number of J values was not correctly typed. Please revise!"
            MsgBox(Mensagem, , "Error!")
            TextBox3(Index).Focus()
            Exit Sub
        End If

        NJ(Index) = CInt(TextBox3(Index).Text)
        If NJ(Index) < 0 Then
            NJ(Index) = 0
        ElseIf NJ(Index) > 10 Then
            NJ(Index) = 10
        End If
        TextBox3(Index).Text = NJ(Index)

        ' NJMax keeps the largest count entered since the last proton-count reset and decides how
        ' many column headers appear.
        If NJ(Index) > NJMax Then NJMax = NJ(Index)



        For IndexJ = 1 To NJ(Index)
            TextBoxJ(Index, IndexJ).Visible = True
        Next IndexJ

        For IndexJ = NJ(Index) + 1 To 10
            TextBoxJ(Index, IndexJ).Visible = False
        Next

        ' Once the last proton's count is in, the headers and GroupBox4 are shown. Focus goes to
        ' the first proton that has any coupling. Example: NH = 2 with NJ = (0, 3) focuses
        ' TextBoxJ(2, 1).
        If NH > Index Then
            TextBox3(Index + 1).Focus()
        Else
            For IndexJ = 1 To NJMax
                LabelJ(IndexJ).Visible = True
            Next

            For IndexJ = NJMax + 1 To 10
                LabelJ(IndexJ).Visible = False
            Next

            GroupBox4.Visible = True

            For IndexJ = 1 To NH
                If NJ(IndexJ) > 0 Then
                    TextBoxJ(IndexJ, 1).Focus()
                    EncontrouJVazio = True
                    Exit For
                End If
            Next

            ' When every proton has zero couplings there is nothing to type, so the group is
            ' hidden again and focus jumps to ButtonGo.
            If Not EncontrouJVazio Then
                GroupBox4.Visible = False
                ButtonGo.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each proton's count box passes its own fixed index to the shared routine.
    ''' </summary>
    Private Sub TextBox3_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3_1.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox3_KeyPress(1)
    End Sub
    Private Sub TextBox3_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3_2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox3_KeyPress(2)
    End Sub
    Private Sub TextBox3_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3_3.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox3_KeyPress(3)
    End Sub
    Private Sub TextBox3_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3_4.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBox3_KeyPress(4)
    End Sub

    ''' <summary>
    ''' Handles Enter in J box (IndexH, IndexJ). It cleans and checks the text the same way as the
    ''' shift boxes and stores it in J only when valid.
    ''' </summary>
    Private Sub TextBoxJ_KeyPress(ByVal IndexH As Short, ByVal IndexJ As Short)
        Dim Mensagem As String

        Mensagem = "This J value was not correctly typed. Please revise!"

        Dim TextBoxJIndText As String
        TextBoxJIndText = TextBoxJ(IndexH, IndexJ).Text
        CorrigeDecSep(TextBoxJIndText)
        TextBoxJ(IndexH, IndexJ).Text = TextBoxJIndText

        If ÉVálido(TextBoxJIndText) Then
            J(IndexH, IndexJ) = TextBoxJ(IndexH, IndexJ).Text
        Else
            MsgBox(Mensagem, , "Error!")
            TextBoxJ(IndexH, IndexJ).Focus()
            Exit Sub
        End If

        ' Finds the next box to focus: the next coupling of the same proton, otherwise the first
        ' box of the next proton that has couplings, otherwise ButtonGo. A proton with zero
        ' couplings is skipped by moving IndexH on and setting IndexJ to 0, then looping. Example:
        ' NH = 3, NJ = (2, 0, 1) after J(1, 2) skips proton 2 and focuses TextBoxJ(3, 1). The loop
        ' ends because IndexH rises on every pass until it reaches NH.
        Do
            If NJ(IndexH) > IndexJ Then
                TextBoxJ(IndexH, IndexJ + 1).Focus()
                Exit Do
            ElseIf NH > IndexH Then
                If NJ(IndexH + 1) > 0 Then
                    TextBoxJ(IndexH + 1, 1).Focus()
                    Exit Do
                Else
                    IndexH = IndexH + 1
                    IndexJ = 0
                End If
            Else
                ButtonGo.Focus()
                Exit Do
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Each J box handler passes its fixed (proton, coupling) pair; the same pattern repeats for
    ''' protons 2 and 3.
    ''' </summary>
    Private Sub TextBoxJ1_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_1.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 1)
    End Sub
    Private Sub TextBoxJ1_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 2)
    End Sub
    Private Sub TextBoxJ1_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_3.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 3)
    End Sub
    Private Sub TextBoxJ1_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_4.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 4)
    End Sub
    Private Sub TextBoxJ1_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_5.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 5)
    End Sub
    Private Sub TextBoxJ1_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_6.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 6)
    End Sub
    Private Sub TextBoxJ1_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_7.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 7)
    End Sub
    Private Sub TextBoxJ1_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_8.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 8)
    End Sub
    Private Sub TextBoxJ1_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_9.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 9)
    End Sub
    Private Sub TextBoxJ1_10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ1_10.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(1, 10)
    End Sub

    Private Sub TextBoxJ2_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_1.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 1)
    End Sub
    Private Sub TextBoxJ2_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 2)
    End Sub
    Private Sub TextBoxJ2_3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_3.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 3)
    End Sub
    Private Sub TextBoxJ2_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_4.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 4)
    End Sub
    Private Sub TextBoxJ2_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_5.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 5)
    End Sub
    Private Sub TextBoxJ2_6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_6.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 6)
    End Sub
    Private Sub TextBoxJ2_7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_7.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 7)
    End Sub
    Private Sub TextBoxJ2_8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_8.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 8)
    End Sub
    Private Sub TextBoxJ2_9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_9.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 9)
    End Sub
    Private Sub TextBoxJ2_10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ2_10.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(2, 10)
    End Sub

    Private Sub TextBoxJ3_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_1.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(3, 1)
    End Sub
    Private Sub TextBoxJ3_2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxJ3_2.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then TextBoxJ_KeyPress(3, 2)
    End Sub

End Class
