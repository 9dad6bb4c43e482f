Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs test code on one thread, where the program's default forms live, and answers the modal
''' boxes that the code opens: a timer on that thread hands each new modal form to the next queued
''' reply, or closes it with No when none is queued.
''' </summary>
Module UI
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private Worker As Thread
    Private WithEvents Clock As System.Windows.Forms.Timer
    Public ReadOnly Replies As New Queue(Of Action(Of Form))
    Public ReadOnly Captions As New List(Of String)
    Private ReplyFailure As Exception
    Private ReadOnly Answered As New HashSet(Of Form)
    ' What the start left: the lines, the envelope's maxima, the drawing and the boxes shown.
    Public StartLines() As CalmeVio.Module1.Linha, StartPeaks() As CalmeVio.Module1.PeakMaximum
    Public StartPicture As Bitmap, StartCaptions() As String

    Public Sub Run(ByVal Job As Action)
        If Worker Is Nothing Then
            Worker = New Thread(Sub()
                                    For Each J As Action In Jobs.GetConsumingEnumerable()
                                        J()
                                    Next
                                End Sub)
            Worker.SetApartmentState(ApartmentState.STA)
            Worker.IsBackground = True
            Worker.Start()
        End If
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim()
        Jobs.Add(Sub()
                     Try
                         Start()
                         Captions.Clear()
                         Replies.Clear()
                         ReplyFailure = Nothing
                         Job()
                         If ReplyFailure IsNot Nothing Then Failure = ReplyFailure
                     Catch Ex As Exception
                         Failure = Ex
                     End Try
                     Done.Set()
                 End Sub)
        Done.Wait()
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Private Sub Start()
        If Clock Is Nothing Then
            Clock = New System.Windows.Forms.Timer() With {.Interval = 50, .Enabled = True}
            ' The program opens its example on start, as a user sees it.
            CalmeVio.My.MyProject.Forms.Form1.Show()
            Pump(500)
            StartLines = CalmeVio.Module1.LGeral.Take(CalmeVio.Module1.NLinTot + 1).ToArray()
            StartPeaks = CalmeVio.Module1.PeakSim.Take(CalmeVio.Module1.Nmax + 1).ToArray()
            StartPicture = New Bitmap(CalmeVio.Module1.Pic1)
            StartCaptions = Captions.ToArray()
        End If
    End Sub

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        Answered.RemoveWhere(Function(F) Not F.Visible)
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If F.Modal AndAlso F.Visible AndAlso Answered.Add(F) Then
                Captions.Add(F.Text)
                If Replies.Count > 0 Then
                    Try
                        Replies.Dequeue()(F)
                    Catch Ex As Exception
                        ' A failed reply closes its box, and Run reports the failure.
                        ReplyFailure = Ex
                        F.DialogResult = DialogResult.Cancel
                    End Try
                Else
                    F.DialogResult = DialogResult.No
                End If
            End If
        Next
    End Sub

    ''' <summary>Lets queued events (timers, paints) run on the form thread.</summary>
    Public Sub Pump(Optional ByVal Milliseconds As Integer = 200)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Raises a file dialog's FileOk for FileName, as its OK button does.</summary>
    Public Sub FileOk(ByVal Dialog As FileDialog, ByVal FileName As String)
        Dialog.FileName = FileName
        GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dialog, New Object() {New ComponentModel.CancelEventArgs()})
    End Sub
End Module

Module Raise
    ''' <summary>Raises a control's event through its protected On... method, as Windows does.</summary>
    Public Sub Fire(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public).Invoke(Target, New Object() {Args})
    End Sub

    ''' <summary>Types Text into a box and presses Enter.</summary>
    Public Sub Enter(ByVal Box As TextBox, ByVal Text As String)
        Box.Text = Text
        Fire(Box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' Types a spin system into Form1 with the keyboard, a row a hydrogen (its shift, then its
    ''' couplings), and presses Go.
    ''' </summary>
    Public Sub TypeSystem(ByVal ParamArray Rows As String()())
        Dim F As CalmeVio.Form1 = CalmeVio.My.MyProject.Forms.Form1
        Dim Box = Function(Group As GroupBox, Name As String) CType(Group.Controls(Name), TextBox)
        Enter(F.TextBox1, CStr(Rows.Length))
        For H As Integer = 1 To Rows.Length
            Enter(Box(F.GroupBox2, "TextBox2_" & H), Rows(H - 1)(0))
        Next
        For H As Integer = 1 To Rows.Length
            Enter(Box(F.GroupBox3, "TextBox3_" & H), CStr(Rows(H - 1).Length - 1))
        Next
        For H As Integer = 1 To Rows.Length
            For K As Integer = 1 To Rows(H - 1).Length - 1
                Enter(Box(F.GroupBox4, "TextBoxJ" & H & "_" & K), Rows(H - 1)(K))
            Next
        Next
        F.ButtonGo.PerformClick()
    End Sub
End Module

''' <summary>All test classes share the forms, so they run in one collection that closes them at the end.</summary>
<CollectionDefinition("Forms")>
Public Class FormsCollection
    Implements ICollectionFixture(Of FormsCleanup)
End Class

Public Class FormsCleanup
    Implements IDisposable

    ''' <summary>
    ''' Disposes the spectrum window and its overlay while their fonts are alive; their
    ''' finalizers under Mono would lay out controls whose fonts are gone when the test domain unloads.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   CalmeVio.My.MyProject.Forms.Form3.Dispose()
                   CalmeVio.My.MyProject.Forms.Form2.Dispose()
                   GC.SuppressFinalize(CalmeVio.My.MyProject.Forms.Form1)
               End Sub)
    End Sub
End Class
