Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test steps on one UI thread with a message loop (My.Forms default instances belong to a
''' thread), and answers the modal windows the steps open from a timer on that thread.
''' </summary>
Public NotInheritable Class Ui
    Private Shared pInvoker As Control
    Private Shared pAnswer As Func(Of Form, Boolean)
    Private Shared WithEvents pTimer As System.Windows.Forms.Timer

    ''' <summary>Every modal window seen during the last Run, as "Type:text".</summary>
    Public Shared ReadOnly Seen As New List(Of String)

    Private Shared Sub Start()
        If pInvoker IsNot Nothing Then Exit Sub
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                pInvoker = New Control()
                                pInvoker.CreateControl()
                                Dim handle As IntPtr = pInvoker.Handle
                                pTimer = New System.Windows.Forms.Timer With {.Interval = 150}
                                pTimer.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs the action on the UI thread. While it runs, answer is called with each modal window it
    ''' opens; it returns True when it has answered (closed) the window.
    ''' </summary>
    Public Shared Sub Run(ByVal action As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing)
        Start()
        Seen.Clear()
        pAnswerErrors.Clear()
        pWaiting.Clear()
        pHandled.Clear()
        Dim err As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        pInvoker.BeginInvoke(New Action(Sub()
                                            pAnswer = answer
                                            Try
                                                action()
                                            Catch ex As Exception
                                                err = ex
                                            Finally
                                                pAnswer = Nothing
                                                ' libgdiplus is not safe to free fonts from the finalizer thread while this
                                                ' thread draws: finalize what the step left while this thread waits.
                                                GC.Collect()
                                                GC.WaitForPendingFinalizers()
                                                done.Set()
                                            End Try
                                        End Sub))
        If Not done.WaitOne(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("UI step did not end; windows seen: " & String.Join(" | ", Seen))
        Console.WriteLine("Windows seen: " & String.Join(" | ", Seen))
        If err Is Nothing AndAlso pAnswerErrors.Count > 0 Then err = pAnswerErrors(0)
        If err IsNot Nothing Then Throw New Exception("UI step failed: " & err.ToString(), err)
    End Sub

    ''' <summary>The text of a MessageBox window, or the caption of any other window.</summary>
    Public Shared Function TextOf(ByVal f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    ''' <summary>An answer that presses the given result on the first modal window.</summary>
    Public Shared Function Press(ByVal result As DialogResult) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   f.DialogResult = result
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Offers the topmost modal window to the answer once, a tick after it appeared (so that what
    ''' its Load and Shown open comes first), from the window's own message loop. A message box the
    ''' answer leaves open is closed with Cancel, so that an unexpected message cannot stop the run.
    ''' </summary>
    Private Shared Sub pTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles pTimer.Tick
        ' A busy notice's thread opens and closes its window meanwhile, and the toolkit adds and
        ' removes forms under a lock on this list: a tick that threw would never tick again.
        Dim forms As Form()
        SyncLock Application.OpenForms
            forms = Application.OpenForms.Cast(Of Form)().ToArray()
        End SyncLock
        Dim f As Form = forms.LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
        If f Is Nothing OrElse pHandled.Contains(f) Then Exit Sub
        If Not pWaiting.Contains(f) Then
            pWaiting.Add(f)
            Seen.Add(f.GetType().Name & ":" & TextOf(f))
            Exit Sub
        End If
        pHandled.Add(f)
        Dim answer As Func(Of Form, Boolean) = pAnswer
        f.BeginInvoke(New Action(Sub()
                                     Try
                                         If Not (answer IsNot Nothing AndAlso answer(f)) AndAlso f.GetType().Name = "MessageBoxForm" Then
                                             f.DialogResult = DialogResult.Cancel
                                         End If
                                     Catch ex As Exception
                                         pAnswerErrors.Add(ex)
                                         If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Cancel
                                     End Try
                                 End Sub))
    End Sub

    Private Shared ReadOnly pWaiting As New HashSet(Of Form)
    Private Shared ReadOnly pHandled As New HashSet(Of Form)
    Private Shared ReadOnly pAnswerErrors As New List(Of Exception)
End Class
