Imports System.Reflection
Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs form tests on a UI thread of their own and answers message boxes as a user would: under Mono
' a message box is a form in Application.OpenForms with its buttons in Controls.
Friend Class UiSession
    Public ReadOnly Messages As New List(Of String)
    Public YesNoAnswer As String = "Yes"
    Private WithEvents answerer As New Timer With {.Interval = 100}

    ' One UI thread serves every test: Mono's WindowsFormsSynchronizationContext posts to the
    ' thread that first created it.
    Private Shared ReadOnly work As New Concurrent.BlockingCollection(Of Action)()
    Private Shared ReadOnly uiThread As Threading.Thread = StartUiThread()

    Private Shared Function StartUiThread() As Threading.Thread
        Dim thread As New Threading.Thread(
            Sub()
                Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                For Each item In work.GetConsumingEnumerable()
                    item()
                Next
            End Sub) With {.IsBackground = True}
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    Public Shared Sub Run(body As Action(Of UiSession))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        work.Add(
            Sub()
                Dim session As New UiSession()
                session.answerer.Start()
                Try
                    body(session)
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                Finally
                    session.answerer.Stop()
                    For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                        form.Dispose()
                    Next
                    done.Set()
                End Try
            End Sub)
        done.Wait()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles answerer.Tick
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None).ToList()
            Dim buttons = box.Controls.OfType(Of Button)().ToList()
            Dim button = If(buttons.FirstOrDefault(Function(b) b.Text = YesNoAnswer), buttons.FirstOrDefault(Function(b) b.Text = "OK"))
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            button.PerformClick()
        Next
    End Sub

    ' Pumps the message loop for the given time.
    Public Sub Pause(milliseconds As Integer)
        Dim limit = DateTime.Now.AddMilliseconds(milliseconds)
        WaitFor(Function() DateTime.Now > limit)
    End Sub

    ' Pumps the message loop until the condition holds.
    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > limit Then Throw New TimeoutException("Condition not met; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Class

' Keeps every folder a test touches in a temp folder: under Mono, XDG_DATA_HOME and
' XDG_DESKTOP_DIR move LocalApplicationData (and with it TelnoRel) and the Desktop.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "PrineLorTests-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly TelnoRel As String = Path.Combine(Root, "data", "TelnoRel")
    Protected ReadOnly Desktop As String = Path.Combine(Root, "Desktop")

    Protected Sub New()
        Directory.CreateDirectory(Desktop)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Root, "data"))
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Desktop)
    End Sub

    Protected Shared Function GetPrivate(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Protected Shared Sub SetPrivate(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub
End Class
