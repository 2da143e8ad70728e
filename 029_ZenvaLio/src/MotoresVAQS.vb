' Loads the VAQS motor catalogue once, in New, from an XML resource, and answers queries against
' that in-memory list. sacaMotores filters a caller-supplied list of models by height and base,
' takes the distinct rule numbers of the models that pass, adds rule 11 and sometimes 99, and
' returns the motors under those rules, optionally limited by Vs. sacaMotor and GetSingle fetch
' one motor.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports BELVOVIA.Luft.Infrastructure.Linq

Public Class MotoresVAQS
    Implements IMotoresVAQS


#Region "MEMBERS"

    Protected _XMLService As Reguladores.Core.IXMLService
    Protected _Motores As List(Of Reguladores.Motores.DTOs.MotoresVAQSDTO)

#End Region


#Region "PROPERTIES"

    Public ReadOnly Property Motores As List(Of Reguladores.Motores.DTOs.MotoresVAQSDTO) Implements IMotoresVAQS.Motores
        Get
            ' Each call returns a new list, so callers cannot add or remove entries in _Motores,
            ' though the DTO objects inside are shared.
            Return _Motores.ToList()
        End Get
    End Property

#End Region

#Region "CONSTRUCTORS"

    Public Sub New()
        Me._XMLService = New Reguladores.Core.XMLService

        ' Only the Motores list of the deserialized wrapper is kept. Failures here are not caught,
        ' so New throws.
        Using sr As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresVAQS.xml"))
            Dim xmlSerializer As XmlSerializer = New XmlSerializer(GetType(Reguladores.Motores.DTOs.MotoresVAQSDeserializerDTO(Of Reguladores.Motores.DTOs.MotoresVAQSDTO)))
            Me._Motores = CType(xmlSerializer.Deserialize(sr), Reguladores.Motores.DTOs.MotoresVAQSDeserializerDTO(Of Reguladores.Motores.DTOs.MotoresVAQSDTO)).Motores
        End Using

    End Sub

#End Region

#Region "METHODS"

    ''' <summary>Calcula los motores Segun los parámetros</summary> 
    Private Function CalculaMotores(ByVal params As Reguladores.Motores.DTOs.MotoresParamsDTO(Of Reguladores.ModelosVAQSDTO)) As List(Of Reguladores.Motores.DTOs.MotoresVAQSDTO)
        ' Any exception in the steps below lands in the empty Catch, and the function then returns
        ' Nothing.
        Try
            Dim reglas As Integer()
            Dim listaMotores As New List(Of Reguladores.Motores.DTOs.MotoresVAQSDTO)

            '--------------------------------------------------------------------------------------
            'Filtramos los modelos que cumplen las condiciones básicas
            Dim filterModeloVAQS As Expressions.Expression(Of Func(Of Reguladores.ModelosVAQSDTO, Boolean)) = PredicateBuilder.True(Of Reguladores.ModelosVAQSDTO)()
            ' Models with a REGLER of zero or less never contribute a rule.
            filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.REGLER > 0)

            ' A zero Altura adds no height filter. The comparators are inclusive: with Altura 500,
            ' ">" keeps H of 500 or more, "<" keeps 500 or less, and any other text keeps exactly
            ' 500.
            If params.Altura > 0 Then
                Select Case params.ComparadorAltura
                    Case ">"
                        filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.H >= params.Altura)
                    Case "<"
                        filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.H <= params.Altura)
                    Case Else
                        filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.H = params.Altura)
                End Select
            End If
            ' Base follows the same scheme, applied to B.
            If params.Base > 0 Then
                Select Case params.ComparadorBase
                    Case ">"
                        filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.B >= params.Base)
                    Case "<"
                        filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.B <= params.Base)
                    Case Else
                        filterModeloVAQS = filterModeloVAQS.And(Function(s As Reguladores.ModelosVAQSDTO) s.B = params.Base)
                End Select
            End If

            ' Each matching rule appears once. If no model matches, the array is empty, yet rule
            ' 11 is still added below.
            reglas = params.Modelos.AsQueryable().Where(filterModeloVAQS).Select(Function(t) t.REGLER).Distinct.ToArray()

            '--------------------------------------------------------------------------------------
            'En todos los casos si es un caso de Secuencial todos admiten la Caja de Control 11, que no tiene sin regulador, añadimos esa regla

            ReDim Preserve reglas(reglas.Count)
            ' ReDim with the old Count as the upper bound adds one slot, so {3, 5} becomes {3, 5,
            ' 11}.
            reglas(reglas.Count - 1) = 11

            '--------------------------------------------------------------------------------------
            'Cuando el total única es 99 no es válido para todos los modelos
            '   Si hay Altura o Base indefinidos, aparecen todos

            If params.Altura = 0 And params.Base = 0 Then
                ' This runs only when both Altura and Base are zero, turning {3, 5, 11} into {3,
                ' 5, 11, 99}.
                ReDim Preserve reglas(reglas.Count)
                reglas(reglas.Count - 1) = 99
            End If

            '--------------------------------------------------------------------------------------
            'Filtramos por la rélga los que superan la Vs
            If IsNothing(params.Vs) OrElse params.Vs > 0 Then
                ' A positive Vs keeps only motors whose vsMin is at most Vs. Results are ordered
                ' by Id.
                listaMotores = Motores.Where(Function(w) reglas.Contains(w.Regler) AndAlso w.vsMin <= params.Vs).OrderBy(Function(z) z.Id).ToList


            Else
                ' With a zero or negative Vs, rule membership alone decides.
                listaMotores = Motores.Where(Function(w) reglas.Contains(w.Regler)).OrderBy(Function(z) z.Id).ToList

            End If

            Return listaMotores

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Callers get Nothing, rather than an exception, when the calculation fails.
    ''' </summary>
    Public Function sacaMotores(params As Reguladores.Motores.DTOs.MotoresParamsDTO(Of Reguladores.ModelosVAQSDTO)) As List(Of Reguladores.Motores.DTOs.MotoresVAQSDTO) Implements IMotoresVAQS.sacaMotores
        Try
            Return Me.CalculaMotores(params)

        Catch ex As Exception
            Return Nothing

        End Try
    End Function

    Public Function sacaMotor(idMotor As String) As Reguladores.Motores.DTOs.MotoresVAQSDTO Implements IMotoresVAQS.sacaMotor
        Try
            ' Both Ids are trimmed and compared case-insensitively, so " m1 " finds "M1". A
            ' Nothing idMotor makes Trim throw, and the Catch turns that into Nothing.
            Return Me.GetSingle(Function(mo) mo.Id.Trim.Equals(idMotor.Trim, StringComparison.InvariantCultureIgnoreCase))
        Catch ex As Exception

            Return Nothing

        End Try
    End Function


    Public Function GetSingle(filter As Func(Of Reguladores.Motores.DTOs.MotoresVAQSDTO, Boolean)) As Reguladores.Motores.DTOs.MotoresVAQSDTO Implements IMotoresVAQS.GetSingle
        ' Searches the stored list itself, not a copy. Returns Nothing when no motor matches, and
        ' exceptions thrown by filter reach the caller.
        Return _Motores.FirstOrDefault(filter)
    End Function


#End Region


End Class
