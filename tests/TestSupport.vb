Imports System.Reflection

' Both programs' forms live on the test thread, and the tests share environment variables and the
' files beside the runner: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the UI thread's messages until the condition holds, so that work marshalled back by
''' Invoke gets done.
''' </summary>
Public Module TestSupport
    Public Sub pumpUntil(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 30000)
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While Not condition()
            If waited.ElapsedMilliseconds > timeoutMs Then Throw New TimeoutException("The condition did not come true")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Public Function tempFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "srq-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>The lines that the stand-in programs in stubs/programs recorded.</summary>
    Public Function stubCalls() As String()
        Dim log As String = Environment.GetEnvironmentVariable("STUB_LOG")
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function
End Module

''' <summary>
''' Answers the message boxes that the code shows on this thread, in order, with the buttons named
''' (OK once they run out), and keeps their texts. Mono's message box is a form of its own.
''' </summary>
Public Class MsgBoxAnswers
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private _answers As Queue(Of String)
    Private _answered As New HashSet(Of Form)
    Private WithEvents _timer As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray answers() As String)
        _answers = New Queue(Of String)(answers)
        _timer.Start()
    End Sub

    Private Sub answer(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If box.GetType().Name = "MessageBoxForm" AndAlso _answered.Add(box) Then
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                Dim buttonText As String = If(_answers.Count > 0, _answers.Dequeue(), "OK")
                box.Controls.OfType(Of Button)().First(Function(b) b.Text = buttonText).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
