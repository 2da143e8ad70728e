Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports System.Xml.Serialization

Public Class MotoresVLV
    Implements IMotoresVLV
    Protected _XMLService As IXMLService
    Protected _Motores As List(Of MotoresVLVDTO)

    Sub New()
        _XMLService = New XMLService
        ' Loads the catalogue once per instance. A missing resource or malformed XML throws
        ' out of the constructor, because nothing here catches it.
        Using reader = New IO.StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresVLV.xml"))
            Dim _Serializer As XmlSerializer
            _Serializer = New XmlSerializer(GetType(MotoresVLVDeserializerDTO(Of MotoresVLVDTO)))
            _Motores = CType(_Serializer.Deserialize(reader), MotoresVLVDeserializerDTO(Of MotoresVLVDTO)).Motores
        End Using
    End Sub

    Public ReadOnly Property Motores() As List(Of MotoresVLVDTO) Implements IMotoresVLV.Motores
        Get

            ' Returns a copy so callers cannot add or remove catalogue entries, but the motor
            ' objects themselves are shared.
            Return _Motores.ToList

        End Get
    End Property

#Region "Metodos para recuperar datos"

    Public Function sacaMotor(idMotor As String) As MotoresVLVDTO Implements IMotoresVLV.sacaMotor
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
    Public Function GetSingle(filter As Func(Of MotoresVLVDTO, Boolean)) As MotoresVLVDTO Implements IMotoresVLV.GetSingle

        ' With duplicate Ids, the first in file order wins.
        Return _Motores.FirstOrDefault(filter)

    End Function

#End Region

End Class
