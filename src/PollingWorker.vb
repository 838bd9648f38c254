''' <summary>
''' Drives an IRunState on the UI thread: each tick of a WinForms Timer calls IsRunning once, and
''' the timer stops when it returns False.
''' </summary>
Public NotInheritable Class PollingWorker

    Private State As IRunState
    Private WithEvents Ticker As New System.Windows.Forms.Timer

    Public Sub New(ByVal pState As IRunState)
        State = pState
        Ticker.Interval = 100
    End Sub

    Public Sub Start()
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        ' Stopped while IsRunning shows its message boxes, so that no tick enters it twice.
        Ticker.Stop()
        If State.IsRunning() Then
            Ticker.Start()
        End If
    End Sub

End Class
