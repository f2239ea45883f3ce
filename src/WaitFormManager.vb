Option Infer On
Option Strict On
Imports System.ComponentModel

Public Class WaitFormManager

  Private Shared _waitForm As New frmWait
  Private Shared WithEvents BW As New BackgroundWorker
  Shared T As System.Threading.Thread
  Friend Shared Sub ShowWaitForm(theMessage As String)
    frmWait.WaitMessage = theMessage
    ' Shown and painted at once, so it stands while the caller works on this thread.
    ShowtheForm()
  End Sub

  Friend Shared Sub CloseWaitForm()
    _waitForm.Hide()
  End Sub
  Private Shared Sub ShowtheForm()
    _waitForm.Show()
    _waitForm.Refresh()

  End Sub

  ''' <summary>
  ''' Runs on the starting thread's synchronization context, so the form is shown there.
  ''' </summary>
  Private Shared Sub BW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted

    ShowtheForm()

  End Sub
End Class
