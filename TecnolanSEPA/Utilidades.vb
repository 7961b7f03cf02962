''' <summary>
''' Utilidades comunes de la librería.
''' </summary>
Public Class Utilidades

    ''' <summary>
    ''' Devuelve una identificación de mensaje (MsgId) nueva en cada llamada, de 32 caracteres
    ''' (el máximo de la norma es 35).
    ''' </summary>
    Public Shared Function IdentificacionUnicaDelmensaje() As String
        Return Guid.NewGuid().ToString("N").ToUpperInvariant()
    End Function

End Class
