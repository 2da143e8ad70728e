' Loads the motor list once, in the constructor, from the XML resource
' "ZenvaLio.ReguladoresMotoresVRAR.xml", and answers every query from that in-memory list. Queries
' match by trimmed, case-insensitive id, by any predicate, or by a 500 threshold on nw combined
' with the mode nwx. The id lookup and the filtered lookup turn exceptions into Nothing.
Imports BelvoviaIS.Extensions
Imports ZenvaLio.Reguladores.Motores
Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports System.IO
Imports System.Xml.Serialization

Public Class MotoresVRAR
    Implements IMotoresVRAR

    Protected _XMLService As IXMLService = New XMLService
    Protected _Motores As List(Of MotoresVRARDTO)

    Public ReadOnly Property Motores As List(Of MotoresVRARDTO) Implements IMotoresVRAR.Motores
        Get
            ' A new list is returned on each call, so callers cannot add or remove entries of
            ' _Motores, but the DTO objects themselves are shared.
            Return _Motores.ToList()
        End Get
    End Property

    Public Sub New()

        Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresVRAR.xml"))
            Dim deserializer As New XmlSerializer(GetType(MotoresVRARDeserializerDTO(Of MotoresVRARDTO)))
            _Motores = CType(deserializer.Deserialize(sr), MotoresVRARDeserializerDTO(Of MotoresVRARDTO)).Motores
        End Using

    End Sub

    Public Function sacaMotor(ByVal idMotor As String) As MotoresVRARDTO Implements IMotoresVRAR.sacaMotor
        Try
            ' For example, " m1 " matches "M1". A Nothing id on either side throws, and the catch
            ' then yields Nothing.
            Return GetSingle(Function(mo) mo.Id.Trim().Equals(idMotor.Trim(), StringComparison.InvariantCultureIgnoreCase))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetSingle(ByVal filter As Func(Of MotoresVRARDTO, Boolean)) As MotoresVRARDTO Implements IMotoresVRAR.GetSingle
        Return _Motores.FirstOrDefault(filter)
    End Function

    Public Function sacaMotores(ByVal nw As Integer, ByVal nwx As Integer, Optional ByVal vs As Double = 0.0R) As List(Of MotoresVRARDTO) Implements IMotoresVRAR.sacaMotores
        Try
            Dim lm As List(Of MotoresVRARDTO) = _Motores
            ' With nw <= 0, _Motores itself is returned unfiltered. With nw < 500 and nwx 1 or 0,
            ' Regler 1 or 3 is kept. With nw >= 500 and nwx 2 or 0, Regler 2 or 3 is kept. Other
            ' pairs, such as nw 600 with nwx 1, also return _Motores unfiltered.
            If nw > 0 Then
                If (nwx = 1 And nw < 500) Then
                    lm = (From MM In lm Where MM.Regler = 1 Or MM.Regler = 3).ToList()
                ElseIf (nwx = 2 And nw >= 500) Then
                    lm = (From MM In lm Where MM.Regler = 2 Or MM.Regler = 3).ToList()
                ElseIf nwx = 0 And nw < 500 Then
                    lm = (From MM In lm Where MM.Regler = 1 Or MM.Regler = 3).ToList()
                ElseIf nwx = 0 And nw >= 500 Then
                    lm = (From MM In lm Where MM.Regler = 2 Or MM.Regler = 3).ToList()
                End If
            End If

            Return lm
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Class
