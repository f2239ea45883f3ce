Option Infer On
Option Strict On
Imports System.ComponentModel

Public Class WaitFormManager

  Private Shared _waitForm As New frmWait
  Private Shared WithEvents BW As New BackgroundWorker
  Shared T As System.Threading.Thread
  Friend Shared Sub ShowWaitForm(theMessage As String)
    frmWait.WaitMessage = theMessage
    ' Throws InvalidOperationException if called again before the previous run has completed.
    BW.RunWorkerAsync()
  End Sub

  Friend Shared Sub CloseWaitForm()
    _waitForm.Hide()
  End Sub
  Private Shared Sub ShowtheForm()
    _waitForm.Show()

  End Sub

  ''' <summary>
  ''' Runs on the starting thread's synchronization context, so the form is shown there.
  ''' </summary>
  Private Shared Sub BW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted

    ShowtheForm()

  End Sub
End Class
