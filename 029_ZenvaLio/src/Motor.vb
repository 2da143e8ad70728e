' Holds one motor record: an identifier, a text, an integer type and two integer min/max ranges.
Imports System.Xml.Serialization
Imports BELVOVIA.Calculators.Extensions

Public Class Motor
	Public Property Id As String
	Public Property Texto As String
	Public Property Tipo As Integer
	''' <summary>
	''' Nothing in this class checks that each Min is at most its Max.
	''' </summary>
	Public Property AjusteMin As Integer
	Public Property AjusteMax As Integer
	Public Property VsMin As Integer
	Public Property VsMax As Integer
End Class
