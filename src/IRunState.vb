''' <summary>
''' A job that PollingWorker drives one step per call until IsRunning returns False.
''' </summary>
Public Interface IRunState
    Function IsRunning() As Boolean
End Interface
