' Loads the VAS motor catalogue from an XML resource once, in New, and answers lookups for a
' single motor, by Id or by any predicate, from that in-memory list.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports BELVOVIA.Luft.Infrastructure.Linq

Public Class MotoresVAS
    Implements IMotoresVAS


#Region "MEMBERS"

    Protected _XMLService As Reguladores.Core.IXMLService
    Protected _Motores As List(Of Reguladores.Motores.DTOs.MotoresVASDTO)

#End Region


#Region "PROPERTIES"

    Public ReadOnly Property Motores As List(Of Reguladores.Motores.DTOs.MotoresVASDTO) Implements IMotoresVAS.Motores
        Get
            ' Callers receive a fresh list each time, so changes to it do not reach _Motores.
            Return _Motores.ToList()
        End Get
    End Property

#End Region

#Region "CONSTRUCTORS"

    Public Sub New()
        Me._XMLService = New Reguladores.Core.XMLService

        ' The wrapper DTO is deserialized and only its Motores list is kept. Errors escape New.
        Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresVAS.xml"))
            Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(Reguladores.Motores.DTOs.MotoresVASDeserializerDTO(Of Reguladores.Motores.DTOs.MotoresVASDTO)))
            Me._Motores = CType(xmlSerializer.Deserialize(sr), Reguladores.Motores.DTOs.MotoresVASDeserializerDTO(Of Reguladores.Motores.DTOs.MotoresVASDTO)).Motores
        End Using

    End Sub

#End Region

#Region "METHODS"

    Public Function sacaMotor(idMotor As String) As Reguladores.Motores.DTOs.MotoresVASDTO Implements IMotoresVAS.sacaMotor
        Try
            ' Ids are trimmed and compared case-insensitively. A Nothing idMotor makes Trim throw,
            ' which the Catch turns into Nothing.
            Return Me.GetSingle(Function(mo) mo.Id.Trim.Equals(idMotor.Trim, StringComparison.InvariantCultureIgnoreCase))
        Catch ex As Exception

            Return Nothing

        End Try
    End Function

    Public Function GetSingle(filter As Func(Of Reguladores.Motores.DTOs.MotoresVASDTO, Boolean)) As Reguladores.Motores.DTOs.MotoresVASDTO Implements IMotoresVAS.GetSingle
        ' Returns the first match, or Nothing when there is none.
        Return _Motores.FirstOrDefault(filter)
    End Function


#End Region

End Class
