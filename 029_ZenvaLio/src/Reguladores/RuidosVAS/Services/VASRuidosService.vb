' Loads a table of PerdidaInsercionVasDTO rows from an XML resource once, during construction, and
' answers lookups by NW, AIRE and EJECUCION against that in-memory list. ChargePerdidasInsercion
' deserializes through XMLService into _PerdidasInsercion. PerdidaInsercion and
' buscaPerdidaInsercion then filter that list and return Nothing instead of throwing.
Imports System.IO
Imports System.Xml.Serialization
Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.RuidosVAS
Imports ZenvaLio.Reguladores.ServiciosCalculador
Imports ZenvaLio.Reguladores.Ruidos.Services

Namespace Reguladores.RuidosVAS.Services
    Public Class VASRuidosService
        Implements IVASRuidosService
        Protected _PerdidasInsercion As IEnumerable(Of PerdidaInsercionVasDTO)
        Protected _XMLService As IXMLService = New XMLService()
        Protected cGen As calculo.clsGeneral = New calculo.clsGeneral()

        Public Sub New()
            ' Loading runs in the constructor, so a deserialization error makes New throw rather
            ' than a later lookup.
            ChargePerdidasInsercion("ZenvaLio.PerdidasInsercionVAS.xml")
        End Sub
        Public Function PerdidaInsercion(nw As Integer, aire As String, ejecucion As String) As PerdidaInsercionVasDTO Implements IVASRuidosService.PerdidaInsercion
            Try
                Return buscaPerdidaInsercion(nw, aire, ejecucion)
            Catch ex As Exception
                Return Nothing
            End Try

        End Function
        Public Sub ChargePerdidasInsercion(PerdidasInsercionXMLFile As String)

            Using reader As New StreamReader(_XMLService.loadXML(PerdidasInsercionXMLFile))
                Dim xmlSerializer As New XmlSerializer(GetType(PerdidasInsercionVasDTO(Of PerdidaInsercionVasDTO)))
                _PerdidasInsercion = CType(xmlSerializer.Deserialize(reader), PerdidasInsercionVasDTO(Of PerdidaInsercionVasDTO)).PerdidasInsercionVasList
            End Using
        End Sub
        Public Function buscaPerdidaInsercion(nw As Integer, aire As String, ejecucion As String) As PerdidaInsercionVasDTO
            Try
                ' Single throws when zero or several rows match, or when the list is Nothing.
                ' Unknown keys and duplicated rows therefore both yield Nothing: two rows with NW
                ' 200 and the same AIRE and EJECUCION return Nothing.
                Return _PerdidasInsercion.Where(Function(x) x.NW.Equals(nw) AndAlso String.Equals(x.AIRE, aire) AndAlso String.Equals(x.EJECUCION, ejecucion)).Single()
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

    End Class
End Namespace
