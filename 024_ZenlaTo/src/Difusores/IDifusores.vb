' Shared contract for the Difusores variants: the many write-only properties take inputs that
' cannot be read back through this interface, while getModelos, getDifusores, Mensaje, Contador
' and Total form the read side. The Lim arrays are read/write, and addLin, lineaValida and
' RowToObject each work on a DataRow, with addLin also receiving the models DataTable.
Namespace Difusores

  ''' <summary>
  ''' Interface de los difusores
  ''' </summary>
  Public Interface IDifusores
    Function Descripcion(codigo As String) As String

    ''' <summary>
    ''' Write-only, so the interface offers no way to read back the code set here.
    ''' </summary>
    WriteOnly Property NuevoCodigo As String


    WriteOnly Property Idioma As String

    ReadOnly Property Mensaje As String

    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer

    ''' <summary>
    ''' From TIPO through Tv every input is write-only, so a caller that needs a value later must
    ''' keep its own copy.
    ''' </summary>
    WriteOnly Property TIPO As String
    WriteOnly Property NWx As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property Bx As Integer
    WriteOnly Property B As Integer
    WriteOnly Property H As Integer
    WriteOnly Property Hx As Integer
    WriteOnly Property Lx As Integer
    WriteOnly Property L As Integer
    WriteOnly Property Separa As Double
    WriteOnly Property Largo As Integer
    WriteOnly Property Vk As Double

    WriteOnly Property Aire As String
    WriteOnly Property Montaje As String

    WriteOnly Property Caudal As String
    WriteOnly Property Compuerta As String
    WriteOnly Property Temperatura As String

    WriteOnly Property Lama As String
    WriteOnly Property Techo As String
    WriteOnly Property Vena As String

    WriteOnly Property Ranuras As ArrayList
    WriteOnly Property Ranura As Integer

    WriteOnly Property Caras As ArrayList
    WriteOnly Property Cara As Integer

    WriteOnly Property Filtro As String
    WriteOnly Property Filtros As ArrayList

    WriteOnly Property Lamas As ArrayList

    WriteOnly Property Sak As String


    WriteOnly Property OPC As String

    WriteOnly Property SK As String
    WriteOnly Property SKTexto As String

    WriteOnly Property S As String
    WriteOnly Property DV As String

    WriteOnly Property SS As String
    WriteOnly Property GD As String


    WriteOnly Property DS As String
    WriteOnly Property RS As String


    WriteOnly Property VZU As Integer
    WriteOnly Property LWA As Double
    WriteOnly Property APT As Double
    WriteOnly Property X As Double
    WriteOnly Property Y As Double
    WriteOnly Property Vmax As Double
    WriteOnly Property Vmaxs As Double
    WriteOnly Property Vmaxm As Double
    WriteOnly Property Atoh As Double
    WriteOnly Property Atok As Double
    WriteOnly Property Xkr As Double
    WriteOnly Property Yh As Double
    WriteOnly Property EH As Double
    WriteOnly Property Xa As Double
    WriteOnly Property I As Double
    WriteOnly Property Tv As Double

    ''' <summary>
    ''' limitesVS is write-only, unlike the read/write Lim arrays further down.
    ''' </summary>
    WriteOnly Property limitesVS As Integer()

    ReadOnly Property getModelos As DataTable


    ReadOnly Property getDifusores As List(Of objDifusor)
    ''' <summary>
    ''' Takes one DataRow and returns a Boolean; the criteria belong to each implementer.
    ''' </summary>
    Function lineaValida(linACT As DataRow) As Boolean
    ''' <summary>
    ''' dtModelos is passed ByRef, so an implementation may replace the caller's DataTable
    ''' reference, not just add to it, and it also returns a DataRow.
    ''' </summary>
    Function addLin(ByRef dtModelos As DataTable) As DataRow
    ''' <summary>
    ''' Returns nothing, so whatever is read from the row can only end up in the implementer's own
    ''' state.
    ''' </summary>
    Sub RowToObject(l As DataRow)
    ''' <summary>
    ''' Every Lim property is read/write; VZU, Apt and Lwa use Integer arrays, the rest use Double
    ''' arrays.
    ''' </summary>
    Property VZULim As Integer()
    Property AptLim As Integer()
    Property LwaLim As Integer()
    Property XLim As Double()
    Property YLim As Double()
    Property VmaxLim As Double()
    Property AthLim As Double()
    Property AtkLim As Double()
    Property XkrLim As Double()
    Property YhLim As Double()
    Property EHLim As Double()
    Property XaLim As Double()
    Property ILim As Double()
    Property TvLim As Double()
    ''' <summary>
    ''' campofuncion and cuadroFn both take a tipo string; one yields a DataTable, the other a list
    ''' of objCuadroFn.
    ''' </summary>
    Function campofuncion(tipo As String) As DataTable
    Function cuadroFn(tipo As String) As Generic.List(Of DifusoresComun.objCuadroFn)
    ''' <summary>
    ''' Takes no arguments and returns nothing, so its effect is confined to implementer state.
    ''' </summary>
    Sub misModelos()
  End Interface
End Namespace
