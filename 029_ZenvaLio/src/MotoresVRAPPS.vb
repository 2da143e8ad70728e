Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports System.Xml.Serialization

Public Class MotoresVRAPPS
    Implements IMotoresVRAPPS
    Protected _XMLService As IXMLService
    Protected _Motores As List(Of MotoresVRAPPSDTO)

    Sub New()
        _XMLService = New XMLService
        ' Loads the catalogue once per instance. A missing resource or malformed XML throws
        ' out of the constructor, because nothing here catches it.
        Using reader = New IO.StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresVRAPPS.xml"))
            Dim _Serializer As XmlSerializer
            _Serializer = New XmlSerializer(GetType(MotoresVRAPPSDeserializerDTO(Of MotoresVRAPPSDTO)))
            _Motores = CType(_Serializer.Deserialize(reader), MotoresVRAPPSDeserializerDTO(Of MotoresVRAPPSDTO)).Motores
        End Using
    End Sub

    Public ReadOnly Property Motores() As List(Of MotoresVRAPPSDTO) Implements IMotoresVRAPPS.Motores
        Get

            ' Returns a copy so callers cannot add or remove catalogue entries, but the motor
            ' objects themselves are shared.
            Return _Motores.ToList

        End Get
    End Property

#Region "Metodos para recuperar datos"

    Public Function sacaMotor(idMotor As String) As MotoresVRAPPSDTO Implements IMotoresVRAPPS.sacaMotor
        ' " ab1 " matches "AB1". Nothing as idMotor or as a motor's Id throws, which is
        ' returned as Nothing, the same as no match.
        Try
            ' Intentar obtener el motor con el ID especificado
            Return GetSingle(Function(mo) mo.Id.Trim.Equals(idMotor.Trim, StringComparison.InvariantCultureIgnoreCase))
        Catch ex As Exception
            Return Nothing ' Devolver Nothing en caso de excepción
        End Try
    End Function

    ''' <summary>
    ''' Gets an object from the data store by passing it a predicate.
    ''' </summary>
    ''' <param name="filter">The predicate to filter the object.</param>
    ''' <returns>An object from the data store, or a null reference.</returns>
    Public Function GetSingle(filter As Func(Of MotoresVRAPPSDTO, Boolean)) As MotoresVRAPPSDTO Implements IMotoresVRAPPS.GetSingle

        ' With duplicate Ids, the first in file order wins.
        Return _Motores.FirstOrDefault(filter)

    End Function

#End Region

End Class
