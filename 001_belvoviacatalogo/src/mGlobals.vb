''' <summary>
''' Flags shared across the whole application; the defaults hold until some code assigns them.
''' </summary>
Public Module mGlobals
    ''' <summary>
    ''' Diremos si es accesible el pim o no para 
    ''' poder mostrar algunas cosas o no
    ''' </summary>
    Public IsPimApiOn As Boolean = False
    ''' <summary>
    ''' Si hemos optado por mostrar también los documentos 
    ''' de pim no públicos (los asociados a usuarios internos)
    ''' </summary>
    Public GetPimApiText As Boolean = True
    ''' <summary>
    ''' Si hemos optado por mostrar las urls de descarga de documentación
    ''' </summary>
    Public GetDocumentationUrl As Boolean = True
End Module
