''' <summary>
''' Empty class body; Prog sets its labels and progress bar, shows it while loading, then disposes
''' it.
''' </summary>
Public Class Aktivnosti

End Class
