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
    ''' Runs the action on the UI thread. While it runs, answer is called with each visible modal
    ''' window (a MessageBox's text is its Text here); it closes the window and returns True when it
    ''' has answered it.
    ''' </summary>
    Public Shared Sub Run(ByVal action As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing)
        Start()
        Seen.Clear()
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
                                                done.Set()
                                            End Try
                                        End Sub))
        If Not done.WaitOne(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("UI step did not end; windows seen: " & String.Join(" | ", Seen))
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
    ''' Offers each new modal window to the answer once. A message box the answer leaves open is
    ''' closed with Cancel, so that an unexpected message cannot stop the test run.
    ''' </summary>
    Private Shared Sub pTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles pTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal AndAlso Not pHandled.Contains(f) Then
                pHandled.Add(f)
                Seen.Add(f.GetType().Name & ":" & TextOf(f))
                If Not (pAnswer IsNot Nothing AndAlso pAnswer(f)) AndAlso f.GetType().Name = "MessageBoxForm" Then
                    f.DialogResult = DialogResult.Cancel
                End If
                Exit For
            End If
        Next
    End Sub

    Private Shared ReadOnly pHandled As New HashSet(Of Form)
End Class
