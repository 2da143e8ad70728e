Namespace REJILLAS
''' <summary>
''' Common contract for the grille selection modules. Inputs are write-only, so a caller that needs
''' a value later must keep its own copy; results and counters are read-only.
''' </summary>
Public Interface IRejillas
    ReadOnly Property Mensaje As String

    ReadOnly Property getRejillas As List(Of DTOs.RejillaDTO)

    ReadOnly Property getModelos As DataTable

    ReadOnly Property Contador As Integer

    ReadOnly Property Total As Integer

    ''' <summary>
    ''' Vamos que esto lo genera si no existe el codigo
    ''' </summary>
    ''' 

    WriteOnly Property NuevoCodigo As String

    WriteOnly Property AK As String

    WriteOnly Property AKTexto As String

    WriteOnly Property Aire As String

    WriteOnly Property DV As String

    WriteOnly Property DS As String

    WriteOnly Property TIPO As String

    WriteOnly Property Sak As String

    WriteOnly Property OPC As String

    WriteOnly Property Separa As Double

    WriteOnly Property Atok As Double

    WriteOnly Property Atoh As Double

    WriteOnly Property S As String

    WriteOnly Property RS As String

    WriteOnly Property SS As String

    WriteOnly Property X As Double

    WriteOnly Property Xkr As Double

    WriteOnly Property Y As Double

    WriteOnly Property Yh As Double

    WriteOnly Property VSTIRN As Double

    ''' <summary>
    ''' Each ...Lim member is a read-write array beside a write-only value of the same stem, so
    ''' limits can be read back while the value itself cannot.
    ''' </summary>
    Property VSTIRNLim As Double()

    WriteOnly Property Tv As Double

    Property TvLim As Double()

    WriteOnly Property Vk As Double

    Property VkLim As Double()

    WriteOnly Property Vmaxs As Double

    WriteOnly Property Vmaxm As Double

    WriteOnly Property Vmax As Double

    Property VmaxLim As Double()

    WriteOnly Property I As Double

    Property ILim As Double()

    WriteOnly Property APT As Double

    ''' <summary>
    ''' AptLim and LwaLim are Integer arrays while APT and LWA take Double, so these limits hold
    ''' whole numbers only.
    ''' </summary>
    Property AptLim As Integer()

    ''' <summary>
    ''' Aw en la última descarga resonante
    ''' </summary>
    WriteOnly Property LWA As Double

    ''' <summary>
    ''' LWA Limites de la última descarga
    ''' </summary>
    Property LwaLim As Integer()

    ''' <summary>
    ''' Límites del Ak para su filtrado
    ''' </summary>
    Property AtkLim As Double()

    Property AthLim As Double()
    ''' <summary>
    ''' Largo máximo 
    ''' </summary>
    WriteOnly Property Largo As Integer

    Property XLim As Double()

    Property XkrLim As Double()

    Property YLim As Double()

    Property YhLim As Double()


    WriteOnly Property Compuerta As Integer
    ''' <summary>
    ''' Idioma del catalogo
    ''' </summary>
    WriteOnly Property Idioma As String
    ''' <summary>
    ''' Codigo de la Rejilla X
    ''' </summary>
    WriteOnly Property Lx As Integer
    ''' <summary>
    ''' Abertura de malla de la Rejilla X
    ''' </summary>
    WriteOnly Property L As Integer
    ''' <summary>
    ''' Filas de la Rejilla X
    ''' </summary>
    WriteOnly Property Hx As Integer
    ''' <summary>
    ''' nº Filas de la Rejilla
    ''' </summary>
    WriteOnly Property H As Integer
    ''' <summary>
    ''' nº lamas de la Rejilla X
    ''' </summary>
    WriteOnly Property NWx As Integer
    ''' <summary>
    ''' Nº lamas de la rejilla
    ''' </summary>
    WriteOnly Property NW As Integer

    ''' <summary>
    ''' Emplazamiento de la rejilla
    ''' <para>R-Rejilla to Interior V-Rejilla to Exterior  </para>
    ''' </summary>
    WriteOnly Property Temperatura As String
    ''' <summary>
    ''' Tipo de Techo
    ''' <para>C-Techo abuhardillado </para>
    ''' </summary>
    WriteOnly Property Techo As String
    ''' <summary>
    ''' Modo de dispersión del aire
    ''' <para>H-Pared </para>
    ''' <para>V-Techo </para>
    ''' </summary>
    WriteOnly Property Vena As String

    WriteOnly Property Ranuras As String

    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property B As Integer
    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property Bx As Integer

    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property GD As String
    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property Caras As String

    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property Lamas As String

    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property Lama As String

    ''' <summary>
    ''' Información de la rejilla DBB
    ''' </summary>
    WriteOnly Property VZU As Integer
    ''' <summary>
    ''' Límites de velocidad(6) frecuencia y/o verano / Maestro
    ''' </summary>
    WriteOnly Property limitesVS As Integer()

    ''' <summary>
    ''' VZULim is Integer like VZU, unlike most other limits, which are Double arrays.
    ''' </summary>
    Property VZULim As Integer()

    Sub misModelos()


    ''' <summary>
    ''' Incluir una línea al final del datatable con los modelos
    ''' </summary>
    ''' <param name="dtModelos">DataTable al que incluir la línea</param>
    ''' <returns>La última linea para poder modificarla</returns>
    Function addLin(ByRef dtModelos As DataTable) As DataRow

    Function cuadroFN(tipo As String) As List(Of CuadroFN.DTOs.ObjCuadroFn)

    Sub RowToObject(dr As DataRow)

    Function Descripcion(codigo As String) As String

    Function lineaValida(linACT As DataRow) As Boolean


End Interface
''' <summary>
''' Interface Pública for Wagas
''' </summary>
Public Interface IWGA
    Inherits IRejillas

    ''' <summary>
    ''' Parameterised property: callers pass a tipo, as in Altos(tipo), and get a list for that
    ''' value.
    ''' </summary>
    ReadOnly Property Altos(tipo As String) As List(Of String)

    ReadOnly Property Largos(tipo As String) As List(Of String)

End Interface
''' <summary>
''' Interface Pública for DBB y RR
''' </summary>
Public Interface IDBBRR
    Inherits IRejillas

    ReadOnly Property NWs As List(Of String)


End Interface
''' <summary>
''' Interface Pública for Las de KG
''' </summary>
Public Interface IKGRR
    Inherits IRejillas

    ''' <summary>
    ''' Same name as IDBBRR.NWs, but a function of H rather than a parameterless property, so code
    ''' written against one interface cannot call the other's form.
    ''' </summary>
    Function NWs(H As Integer) As List(Of String)

End Interface
End Namespace
