' Loads a table of minimum-length rows once, at construction, by deserializing the stream for
' "SelroLix.D601LMIN.xml" from the XML service, and answers lookups against that in-memory table.
' The getLmin property and LongitudMinima demand a match on all five key fields and use the single
' matching row. TieneLmin drops the Remate and Variante conditions when those request fields are
' blank, and still needs exactly one matching row. Every lookup returns the row's LMIN, or 0 when
' there is no match, more than one match, or an exception.
Imports SelroLix.XMLServices
Imports System.Xml.Serialization
Imports System.IO
Imports SelroLix.D601

Namespace D601
Public Class D601LminServices
	Implements ID601LminServices

	Private _XMLService As IXMLService
	''' <summary>
	''' Set only by ChargeLmins during construction. If the load or deserialization throws, the
	''' constructor throws and no instance exists.
	''' </summary>
	Private _D601Lmins As IEnumerable(Of D601LminDTO)

	Public Property D601 As D601CodigoDTO Implements ID601LminServices.D601

	''' <summary>
	''' Reads the D601 property, which must be set first. A Nothing value makes the lambda throw
	''' inside getD601Lmin's Try, so the property returns 0.
	''' </summary>
	Public ReadOnly Property getLmin As Integer Implements ID601LminServices.getLmin
		Get
			Return getD601Lmin(D601)
		End Get
	End Property

	Public Sub New()
		_XMLService = New XMLService
		ChargeLmins("SelroLix.D601LMIN.xml")
	End Sub

	Public Function LongitudMinima(ByVal D601 As D601CodigoDTO) As Integer Implements ID601LminServices.LongitudMinima
		Return getD601Lmin(D601)
	End Function

	Public Function TieneLmin(ByVal D601 As D601CodigoDTO) As Integer Implements ID601LminServices.TieneLmin
		Return existD601Lmin(D601)
	End Function

	Private Sub ChargeLmins(ByVal XMLFile As String)
		Using reader As New StreamReader(_XMLService.loadXML(XMLFile))
			Dim serializer As New XmlSerializer(GetType(D601LminsDTO(Of D601LminDTO)))
			_D601Lmins = DirectCast(serializer.Deserialize(reader), D601LminsDTO(Of D601LminDTO)).D601LminList
		End Using
	End Sub

	Private Function getD601Lmin(ByVal D601 As D601CodigoDTO) As Integer
		Try
			' Single throws on zero or several matches, and the Catch turns both into 0. Row
			' fields are trimmed but request fields are not. Tobera must be "V" only when
			' ModeloTobera is exactly "V" (case-sensitive), otherwise "*", so "v" selects "*"
			' rows. VB And does not short-circuit, so a Nothing in any compared field also ends in
			' 0.
			Return _D601Lmins.Single(Function(d As D601LminDTO)
																 Return d.NL.Trim.Equals(D601.NL, StringComparison.InvariantCultureIgnoreCase) And
																	d.Tobera.Trim.Equals(If(D601.ModeloTobera.Equals("V"), "V", "*")) And
																	d.Instalacion.Trim.Equals(D601.Instalacion, StringComparison.InvariantCultureIgnoreCase) And
																	d.Remate.Trim.Equals(D601.Remate, StringComparison.InvariantCultureIgnoreCase) And
																	d.Ejecucion.Trim.Equals(D601.Variante, StringComparison.InvariantCultureIgnoreCase)
															 End Function).LMIN
		Catch ex As Exception
			Return 0
		End Try
	End Function
	Private Function existD601Lmin(ByVal D601 As D601CodigoDTO) As Integer
		Try
			Dim res = _D601Lmins.Where(Function(d As D601LminDTO)
																	 Return d.NL.Trim.Equals(D601.NL, StringComparison.InvariantCultureIgnoreCase) And
																				d.Tobera.Trim.Equals(If(D601.ModeloTobera.Equals("V"), "V", "*")) And
																				d.Instalacion.Trim.Equals(D601.Instalacion, StringComparison.InvariantCultureIgnoreCase)
																 End Function)
			' A blank or whitespace Remate adds no condition, so rows with any Remate stay
			' candidates.
			If Not String.IsNullOrEmpty(D601.Remate) And Not String.IsNullOrWhiteSpace(D601.Remate) Then
				res = res.Where(Function(d As D601LminDTO)
													Return d.Remate.Trim.Equals(D601.Remate, StringComparison.InvariantCultureIgnoreCase)
												End Function)
			End If
			If Not String.IsNullOrEmpty(D601.Variante) And Not String.IsNullOrWhiteSpace(D601.Variante) Then
				res = res.Where(Function(d As D601LminDTO)
													Return d.Ejecucion.Trim.Equals(D601.Variante, StringComparison.InvariantCultureIgnoreCase)
												End Function)
			End If
			' Evaluates the deferred query. Two rows left after the optional filters return 0, the
			' same as no row.
			If res.Count.Equals(1) Then
				Return res(0).LMIN
			Else
				Return 0
			End If
		Catch ex As Exception
			Return 0
		End Try
	End Function

End Class
End Namespace
