''' <summary>The program's client/server status callback; the program reacts to none of its notices.</summary>
Public Class MyServerStatusCallBack
End Class
