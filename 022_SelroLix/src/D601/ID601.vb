Imports SelroLix.D601.DTOs

Namespace D601
''' <summary>
''' Holds a single D601CodigoDTO in D601, but both methods also take one explicitly.
''' </summary>
Public Interface ID601LminServices
#Region "Propiedades"
    'voy a necesitar 1 solo objeto, provisionalmente mientras se estudia si admite transformaciones
    'por hora voy a mantener el que tengo
    Property D601 As D601CodigoDTO
    ReadOnly Property getLmin() As Integer
#End Region
#Region "Métodos"
    Function LongitudMinima(ByVal D601 As D601CodigoDTO) As Integer
    ''' <summary>
    ''' Returns an Integer, not a Boolean.
    ''' </summary>
    Function TieneLmin(ByVal D601 As D601CodigoDTO) As Integer
#End Region
End Interface
'interfaces servicios textos
Public Interface ID601TextoService

    Property D601code() As String
    Property D601object() As D601CodigoDTO
    Property Idioma() As String

    'Crea un código a partir del DTO que se pasa
    Function creaCodigo(ByVal l As D601CodigoDTO) As String
    'y el texto que corresponde a un código
    Function sacaTexto(ByVal l As D601CodigoDTO) As String
    Function sacaTexto(ByVal code As String) As String
End Interface
End Namespace
