''' <summary>
''' Muestra el tipo del último documento revisado (RevisarDocumentoSinEnviarHacienda llena lbltipoDoc).
''' </summary>
Public Class Factura

End Class
