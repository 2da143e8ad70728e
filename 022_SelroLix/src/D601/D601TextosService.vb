Imports SelroLix.XMLServices
Imports System.Xml.Serialization
Imports System.IO

Namespace D601
''' <summary>
''' Código y descripción de un D601. El código une los 23 campos de D601CodigoDTO con guiones, en
''' el orden de frmD601code; la descripción junta el texto de cada campo (Var = nombre del campo,
''' Opc = su valor) en el idioma elegido, leído de SelroLix.D601Textos.xml.
''' </summary>
Public Class D601TextosService
	Implements ID601TextoService

	''' <summary>
	''' Field order shared by creaCodigo, both sacaTexto overloads and the code parser. Position i
	''' of a code always holds Campos(i), so reordering this array changes every code.
	''' </summary>
	Private Shared ReadOnly Campos() As String = {"Gama", "Modelo", "ViasImpulsion", "NL", "ModeloTobera", "Instalacion",
		"AcabadoBateria", "PosicionCnxH", "Anchura", "Remate", "Variante", "LG", "Prolongacion", "Rejilla", "ColorElementos",
		"ColorCarcasa", "PosicionBoca", "BocaAire", "Retorno", "BocaRetorno", "Filtro", "Lamas", "Condensados"}

	Private _XMLService As IXMLService
	Private _D601Textos As List(Of D601TextoDTO)

	Public Property D601code As String Implements ID601TextoService.D601code
	Public Property D601object As D601CodigoDTO Implements ID601TextoService.D601object
	Public Property Idioma As String = "EN" Implements ID601TextoService.Idioma

	Public Sub New()
		_XMLService = New XMLService
		' The text table is read once at construction, and later calls use this in-memory list.
		Using reader As New StreamReader(_XMLService.loadXML("SelroLix.D601Textos.xml"))
			Dim serializer As New XmlSerializer(GetType(D601TextosDTO(Of D601TextoDTO)))
			_D601Textos = DirectCast(serializer.Deserialize(reader), D601TextosDTO(Of D601TextoDTO)).D601TextosList
		End Using
	End Sub

	Public Function creaCodigo(l As D601CodigoDTO) As String Implements ID601TextoService.creaCodigo
		Dim valores As New List(Of String)
		For Each campo As String In Campos
			Dim valor As String = If(CStr(GetType(D601CodigoDTO).GetProperty(campo).GetValue(l)), "")
			' LG is zero-padded to four characters, so "850" becomes "0850". Longer values stay as
			' they are.
			If campo = "LG" Then valor = valor.PadLeft(4, "0"c)
			valores.Add(valor)
		Next
		' Besides returning the code, this keeps the last DTO and code in D601object and D601code.
		D601object = l
		D601code = String.Join("-", valores)
		Return D601code
	End Function

	Public Function sacaTexto(l As D601CodigoDTO) As String Implements ID601TextoService.sacaTexto
		Dim partes As New List(Of String)
		For Each campo As String In Campos
			Dim valor As String = If(CStr(GetType(D601CodigoDTO).GetProperty(campo).GetValue(l)), "")
			If campo = "LG" Then
				' LG is printed as a length rather than looked up. "0850" gives "L=850 mm", and a
				' non-numeric value gives 0.
				partes.Add(String.Format("L={0} mm", CInt(Val(valor))))
				Continue For
			End If
			Dim t = _D601Textos.FirstOrDefault(Function(x) x.Idioma = Idioma AndAlso x.Var = campo AndAlso x.Opc = valor)
			If t IsNot Nothing AndAlso Not String.IsNullOrEmpty(t.Texto) Then partes.Add(t.Texto)
		Next
		Return String.Join(", ", partes)
	End Function

	Public Function sacaTexto(code As String) As String Implements ID601TextoService.sacaTexto
		' A code with fewer than 23 hyphen-separated parts throws when s is indexed, and extra
		' parts are ignored. No field may contain a hyphen, or every later field shifts.
		Dim s() As String = code.Trim.Split("-"c)
		Dim l As New D601CodigoDTO
		For i As Integer = 0 To Campos.Length - 1
			GetType(D601CodigoDTO).GetProperty(Campos(i)).SetValue(l, s(i))
		Next
		Return sacaTexto(l)
	End Function
End Class
End Namespace
