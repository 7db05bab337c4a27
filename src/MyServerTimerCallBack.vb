''' <summary>The program's server-timer callback; the program reacts to none of its notices.</summary>
Public Class MyServerTimerCallBack
End Class
