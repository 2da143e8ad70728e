' Declares what a filter object must offer: properties for the current filter type, code list,
' window identifiers and limit arrays; a DataTable of models and a list of FiltroDTO; and methods
' for row conversion, line validation, adding rows and description lookups per filter kind.
' Callers work only through these members, so each implementer decides how models are loaded and
' how limits are filled.
Imports PeldaLix.Filtros.CuadroFN.DTOs
Imports PeldaLix.Filtros.DTOs
Imports System.Data

Namespace Filtros
    Public Interface IFiltros
#Region "Propiedades"

        Property TIPO() As String
        Property FILTRO() As String
        Property FILTROS() As String()
        Property NW() As Integer
        Property NWx() As Integer
        Property Aire() As String
        Property VZU() As Integer
        Property VZULim() As Integer()
        Property APT() As Double
        Property AptLim() As Integer()
        Property CodigoNew() As String
        ''' <summary>
        ''' Write-only, so callers can set Idioma through this interface but can never read it back.
        ''' </summary>
        WriteOnly Property Idioma() As String
        Property Total() As Integer
        Property Contador() As Integer
        ReadOnly Property getModelos() As DataTable
        ReadOnly Property getFiltros() As List(Of FiltroDTO)
        Property Mensaje() As String
#End Region
        Sub misModelos()
        Sub RowToObject(ByVal l As DataRow)
        Function OnedRowToDTOs(ByVal l As DataRow) As FiltroDTO
        ''' <summary>
        ''' ByRef lets an implementation replace the caller's DataTable variable, not only add a row
        ''' to it.
        ''' </summary>
        Function addLin(ByRef dtModelos As DataTable) As DataRow
        Function cuadroFN(ByVal tipo As String) As List(Of ObjCuadroFn)
        Function lineaValida(ByVal linACT As DataRow) As Boolean


        Function DescripcionFIL(codigo As String) As String
        Function DescripcionFKF(codigo As String) As String
        Function DescripcionFKU(codigo As String) As String
        Function DescripcionFKW(codigo As String) As String
        Function DescripcionFDQJ(codigo As String) As String
        Function DescripcionPIL(codigo As String) As String
        Function DescripcionFDAV(codigo As String) As String
        Function DescripcionFDBB(codigo As String) As String
        Function DescripcionFKAL(codigo As String) As String
    End Interface

End Namespace
