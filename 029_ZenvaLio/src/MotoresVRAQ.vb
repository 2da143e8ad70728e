' Loads a list of motors from an XML resource once, at construction, and picks motors for a
' request by filtering on a list of models. The models are filtered by execution letter, height
' and base. The matching models give a distinct set of regler codes. The motor list is then cut to
' motors whose Regler is in that set, optionally limited by vsMin, and ordered by Id.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports BELVOVIA.Calculators.Extensions ' Clases de extensión (Math, Str, ...)
Imports BELVOVIA.Luft.Infrastructure.Linq
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Core
Imports ZenvaLio.Reguladores.Dimensionadores.Interfaces
Imports ZenvaLio.Reguladores.Motores
Imports ZenvaLio.Reguladores.Motores.DTOs
Imports ZenvaLio.Reguladores.Motores.Interfaces

Public Class MotoresVRAQ
	Implements IMotoresVRAQ

	Protected _XMLService As IXMLService = New XMLService
	Protected _Motores As List(Of MotoresVRAQDTO)

#Region "Properties"
	Public ReadOnly Property Motores As List(Of MotoresVRAQDTO) Implements IMotoresVRAQ.Motores
		Get
			' ToList returns a new list on every read, so callers cannot change _Motores through
			' this property.
			Return _Motores.ToList
		End Get
	End Property
#End Region

	Public Sub New()

#Region "Carga XML de Nodos"
		Using reader As New StreamReader(_XMLService.loadXML("ZenvaLio.ReguladoresMotoresVRAQ.xml"))
			Dim xmlDer As New XmlSerializer(GetType(MotoresVRAQDeserializerDTO(Of MotoresVRAQDTO)))
			_Motores = CType(xmlDer.Deserialize(reader), MotoresVRAQDeserializerDTO(Of MotoresVRAQDTO)).Motores
		End Using
#End Region

	End Sub

	Private Function CalculaMotores(params As MotoresParamsDTO(Of ModelosVRAQDTO)) As List(Of MotoresVRAQDTO)
		Dim result As New List(Of MotoresVRAQDTO)

		Dim regler As Integer()
		Dim predicate = PredicateBuilder.True(Of ModelosVRAQDTO)

		' Contains is a substring test, so any execution text holding "J" takes this branch.
		If params.Ejecucion.Contains("J") Then
			predicate = predicate.And(Function(s) s.REGLER_J > 0)
		Else
			predicate = predicate.And(Function(s) s.REGLER_H > 0)
		End If

		If params.Altura > 0 Then
			Select Case params.ComparadorAltura
				' Both ">" and "<" are inclusive: with Altura 500 and ">", a model with H = 500 is
				' kept.
				Case ">" : predicate = predicate.And(Function(s) s.H >= params.Altura)
				Case "<" : predicate = predicate.And(Function(s) s.H <= params.Altura)
				Case Else : predicate = predicate.And(Function(s) s.H = params.Altura)
			End Select
		End If

		If params.Base > 0 Then
			Select Case params.ComparadorBase
				Case ">" : predicate = predicate.And(Function(s) s.B >= params.Base)
				Case "<" : predicate = predicate.And(Function(s) s.B <= params.Base)
				Case Else : predicate = predicate.And(Function(s) s.B = params.Base)
			End Select
		End If

		' The code chosen per model is REGLER_H when Ejecucion contains "H", otherwise REGLER_J.
		' Distinct removes repeated codes.
		regler = (From w In params.Modelos.AsQueryable.Where(predicate) _
				  Select New result With {.value = IIf(params.Ejecucion.Contains("H"), w.REGLER_H, w.REGLER_J)}).Select(Function(z) z.value).Distinct.ToArray

		If params.Altura = 0 And params.Base = 0 Then
			' Grows the array by one slot and keeps its contents, so {3, 5} becomes {3, 5, 99}.
			ReDim Preserve regler(regler.Count())
			regler(regler.Count() - 1) = 99
		End If

		' A positive Vs drops motors whose vsMin is above it. A Vs of zero or less skips that
		' check.
		If IsNothing(params.Vs) OrElse params.Vs > 0 Then
			result = Motores.Where(Function(w) regler.Contains(w.Regler) AndAlso w.vsMin <= params.Vs).OrderBy(Function(z) z.Id).ToList
		Else
			result = Motores.Where(Function(w) regler.Contains(w.Regler)).OrderBy(Function(z) z.Id).ToList
		End If

		Return result
	End Function

	Public Function sacaMotores(params As MotoresParamsDTO(Of ModelosVRAQDTO)) As List(Of MotoresVRAQDTO) Implements IMotoresVRAQ.sacaMotores
		Dim result As List(Of MotoresVRAQDTO)

		' Any failure while filtering is returned as Nothing, not as an empty list.
		Try
			result = CalculaMotores(params)
		Catch ex As Exception
			result = Nothing
		End Try

		Return result
	End Function

	Public Function sacaMotor(idMotor As String) As MotoresVRAQDTO Implements IMotoresVRAQ.sacaMotor
		Dim result As MotoresVRAQDTO

		Try
			' Both ids are trimmed and compared ignoring case, so " m1 " matches "M1".
			result = GetSingle(Function(mo) mo.Id.Trim.Equals(idMotor.Trim, StringComparison.InvariantCultureIgnoreCase))
		Catch ex As Exception
			result = Nothing
		End Try

		Return result
	End Function

	Public Function GetSingle(filter As Func(Of MotoresVRAQDTO, Boolean)) As MotoresVRAQDTO Implements IMotoresVRAQ.GetSingle
		' If several motors match, the first one in XML order is returned. If none match, the
		' result is Nothing.
		Return _Motores.FirstOrDefault(filter)
	End Function

#Region "Classes & Structures"
	''' <summary>
	''' Holds the code projected in the query in CalculaMotores before it is flattened to integers.
	''' </summary>
	Public Class result
		Public value As Integer
	End Class
#End Region


End Class
