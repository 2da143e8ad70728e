' Extends Combi.objCombi with two extra string properties, LAMAS and Ranuras.
Namespace KWB

	Public Class objKWB
		Inherits Combi.objCombi
		Public Property LAMAS As String
		Public Property Ranuras As String

	End Class

End Namespace
