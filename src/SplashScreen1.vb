''' <summary>
''' Pantalla de presentación que Migrador_Load muestra y cierra al arrancar.
''' </summary>
Public Class SplashScreen1
    Inherits System.Windows.Forms.Form

End Class
