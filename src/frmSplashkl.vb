Option Explicit On
Option Strict Off

''' <summary>
''' Kleines Hinweisfenster, solange ein Dokument geöffnet wird. modShowSplashScreen zeigt es auf
''' eigenem Thread, schreibt die Nachricht in lblNachrichten und schließt es wieder.
''' </summary>
Public Class frmSplashkl

End Class
