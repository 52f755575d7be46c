''' <summary>
''' Progress window of automatic mode. Main creates and shows it; Initialisations and the Main*
''' routines write their step into Label1, the current station into Label2 and move ProgressBar1.
''' </summary>
Public Class FormExécutionAutomatique

End Class
