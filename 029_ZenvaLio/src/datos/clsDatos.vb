' Chooses an embedded XML resource by the element type T, deserializes it through the matching
' generic wrapper DTO, and returns the wrapper's collection converted to U. Four DTO types are
' recognised, each tied to one resource name. The checks are separate If blocks, but T can equal
' only one type, so at most one load happens per call. An unrecognised T leaves lista as Nothing.
Imports BelvoviaIS.Extensions
Imports System.IO
Imports System.Xml.Serialization
Imports ZenvaLio.Reguladores.Core
Namespace datos
    Public Class clsDatos

        Protected miXml As New gen.clsXml
        Protected _XMLService As IXMLService = New XMLService

        ''' <summary>
        ''' U must be a type the deserialized collection can be converted to. The conversion is
        ''' checked only at run time, where a mismatch throws.
        ''' </summary>
        Public Function sacaModelos(Of T, U)() As U

            Dim lista As Object = Nothing

            If GetType(T).Equals(GetType(Reguladores.ModelosVRAQDTO)) Then
                lista = New List(Of Reguladores.ModelosVRAQDTO)()
                Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresModelosVRAQ.xml"))
                    Dim deserializer As XmlSerializer = New XmlSerializer(GetType(Reguladores.ModelosVRAQDeserializerDTO(Of Reguladores.ModelosVRAQDTO)))
                    lista = CType(deserializer.Deserialize(sr), Reguladores.ModelosVRAQDeserializerDTO(Of Reguladores.ModelosVRAQDTO)).Modelos
                End Using
            End If

            If GetType(T).Equals(GetType(Reguladores.ModelosExcepcionesVRAQDTO)) Then
                lista = New List(Of Reguladores.ModelosExcepcionesVRAQDTO)()
                Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresExcepcionesVRAQ.xml"))
                    Dim deserializer As XmlSerializer = New XmlSerializer(GetType(Reguladores.ModelosExcepcionesVRAQDeserializerDTO(Of Reguladores.ModelosExcepcionesVRAQDTO)))
                    lista = CType(deserializer.Deserialize(sr), Reguladores.ModelosExcepcionesVRAQDeserializerDTO(Of Reguladores.ModelosExcepcionesVRAQDTO)).ModelosExcepciones
                End Using
            End If

            If GetType(T).Equals(GetType(Reguladores.ModelosVAQSDTO)) Then
                lista = New List(Of Reguladores.ModelosVAQSDTO)()
                Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresModelosVAQS.xml"))
                    Dim deserializer As XmlSerializer = New XmlSerializer(GetType(Reguladores.ModelosVAQSDeserializerDTO(Of Reguladores.ModelosVAQSDTO)))
                    lista = CType(deserializer.Deserialize(sr), Reguladores.ModelosVAQSDeserializerDTO(Of Reguladores.ModelosVAQSDTO)).Modelos
                End Using
            End If

            If GetType(T).Equals(GetType(Reguladores.ModelosPIANODTO)) Then
                lista = New List(Of Reguladores.ModelosPIANODTO)()
                ' The PIANO models come from the "PIANOnew" resource, the same one
                ' clsDatosPIANOnew.sacaModelos reads as a DataSet.
                Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresModelosPIANOnew.xml"))
                    Dim deserializer As XmlSerializer = New XmlSerializer(GetType(Reguladores.ModelosPIANODeserializerDTO(Of Reguladores.ModelosPIANODTO)))
                    lista = CType(deserializer.Deserialize(sr), Reguladores.ModelosPIANODeserializerDTO(Of Reguladores.ModelosPIANODTO)).Modelos
                End Using
            End If

            ' When no type matched, this converts Nothing, which gives Nothing for a
            ' reference-type U.
            Return CType(lista, U)

        End Function

    End Class

End Namespace
