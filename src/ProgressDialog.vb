' Shows a modal message dialog while an action runs on a thread-pool task, and closes it once the
' action finishes. Run must be called on a thread with a synchronization context, because the
' closing continuation is scheduled back onto that context.
Public Partial Class ProgressDialog

  Private Sub New(ByVal message As String)
    InitializeComponent()

    labelMessage.Text = message
  End Sub


  Public Shared Sub Run(ByVal action As Action, ByVal message As String)
    Using dialog = New ProgressDialog(message)
      Dim scheduler = System.Threading.Tasks.TaskScheduler.FromCurrentSynchronizationContext()
      Dim work = System.Threading.Tasks.Task.Factory.StartNew(Sub()
                                                                dialog.isRunning_ = True
                                                                action()
                                                              End Sub)
      work.ContinueWith(Sub(notUse)
                          dialog.isRunning_ = False
                          dialog.Close()
                        End Sub, scheduler)
      ' ShowDialog blocks until the continuation's Close succeeds, because the FormClosing handler
      ' cancels any close attempt while isRunning_ is True.
      dialog.ShowDialog()
      ' An exception thrown by the action is raised again here, to the caller.
      work.GetAwaiter().GetResult()
    End Using
  End Sub


  Private Sub ProgressDialog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    e.Cancel = isRunning_
  End Sub

  Private isRunning_ As Boolean
End Class
