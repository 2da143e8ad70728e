' Loads a list of exception records from an XML resource once, at construction, and answers
' queries against it. sacaExcepciones builds one predicate from the parameters: type against the
' first character of Ejecucion, optional height and base bounds, and an optional Vs minimum. It
' returns the sorted, distinct MOTOR values of the matching records.
Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports BELVOVIA.Luft.Infrastructure.Linq
Imports System.Xml.Serialization
Imports System.IO

Public Class ExcepcionesVRAQ
    Implements IExcepcionesVRAQ

    Protected _XMLService As IXMLService
    Protected _Excepciones As List(Of ExcepcionesVRAQDTO)
    Public ReadOnly Property Excepciones As List(Of ExcepcionesVRAQDTO) Implements IExcepcionesVRAQ.Excepciones
        Get
            ' ToList hands callers a new list, so adding or removing items leaves the loaded set
            ' unchanged; the DTO objects themselves are shared.
            Return _Excepciones.ToList()
        End Get
    End Property

    Public Sub New()
        _XMLService = New XMLService()
        ' No Try here, so a load or deserialization failure propagates out of the constructor.
        Using SR As StreamReader = New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresExcepcionesVRAQ.xml"))
            Dim XS As XmlSerializer = New XmlSerializer(GetType(ExcepcionesVRAQDeserializerDTO(Of ExcepcionesVRAQDTO)))

            _Excepciones = (DirectCast(XS.Deserialize(SR), ExcepcionesVRAQDeserializerDTO(Of ExcepcionesVRAQDTO))).Excepciones
        End Using

    End Sub

    Private Function CalculaExcepxiones(params As ExcepcionesParamsDTO) As List(Of String)

        Dim salida As New List(Of String)

        Dim predicado = PredicateBuilder.True(Of ExcepcionesVRAQDTO)()

        ' Lambdas capture params and run only at QR.ToList; an empty or Nothing Ejecucion makes
        ' Substring throw then.
        predicado = predicado.And(Function(s) s.TIPO.Equals(params.Ejecucion.Substring(0, 1)))

        ' Zero or negative Altura adds no filter. ">" is inclusive: Altura 10 keeps H 10 and 12.
        ' Any other comparator, including Nothing, means exact equality.
        If params.Altura > 0 Then
            Select Case params.ComparadorAltura
                Case ">"
                    predicado = predicado.And(Function(s) s.H >= params.Altura)
                Case "<"
                    predicado = predicado.And(Function(s) s.H <= params.Altura)
                Case Else
                    predicado = predicado.And(Function(s) s.H = params.Altura)
            End Select

        End If

        ' Same rules as height, applied to B.
        If params.Base > 0 Then
            Select Case params.ComparadorBase
                Case ">"
                    predicado = predicado.And(Function(s) s.B >= params.Base)
                Case "<"
                    predicado = predicado.And(Function(s) s.B <= params.Base)
                Case Else
                    predicado = predicado.And(Function(s) s.B = params.Base)

            End Select

        End If

        ' A Vs of Nothing adds no filter; only a positive Vs is filtered, zero
        ' or negative is not.
        If Not IsNothing(params.Vs) AndAlso params.Vs > 0 Then
            predicado = predicado.And(Function(s) s.vsMin <= params.Vs)
        End If

        Dim QR = (From t In _Excepciones.AsQueryable().Where(predicado) _
                  Select valor = t.MOTOR.ToString).OrderBy(Function(t As String) t).Distinct()

        salida = QR.ToList

        Return salida
    End Function

    Public Function sacaExcepciones(params As ExcepcionesParamsDTO) As List(Of String) Implements IExcepcionesVRAQ.sacaExcepciones

        Try
            Return CalculaExcepxiones(params)

        Catch ex As Exception
            ' Callers must tell Nothing (failure) apart from an empty list (no matches).
            Return Nothing
        End Try


    End Function
End Class
