''' <summary>
''' Fila de resultado de DISA601Service: la misma forma que D601.D601DTO.
''' </summary>
Public Class DISA601DTO
    Inherits D601.D601DTO
End Class
