''' <summary>
''' Holds one record as auto-implemented properties with no methods or checks; unset Strings stay
''' Nothing and unset numbers stay 0. Two groups repeat the same names with an _f or an _c suffix
''' (T1, T2, Tw, Vw, PotenciaTotal, PotenciaAire, PotenciaAgua, SaltoTermicoAgua, PerdidaCargaAgua),
''' so code handling one group can mirror the other. TUBOS, RANURAS, LONGITUD, LG, CONEXIONES and
''' DIAMETRO are Integer, while the other numeric values are Double. TEXTO, DLLVERSION, PRECIO and
''' PG also appear in CnvDTO, but neither class inherits from the other, and LG is Integer here but
''' String there.
''' </summary>
Public Class objDisa

	Public Property Modelo As String

	Public Property USO As String
	Public Property TUBOS As Integer

	Public Property RANURAS As Integer
	Public Property TOBERAS As String
	Public Property LONGITUD As Integer
	Public Property LG As Integer
	Public Property NW As String
	Public Property CONEXIONES As Integer
	Public Property DIAMETRO As Integer

	Public Property Ps As Double
	Public Property Vls As Double
	Public Property Vmh As Double
	Public Property VeBo As Double

	Public Property Lwa As Double

	Public Property T1_f As Double
	Public Property T2_f As Double
	Public Property Tw_f As Double
	Public Property Vw_f As Double

	Public Property PotenciaTotal_f As Double
	Public Property PotenciaAire_f As Double
	Public Property PotenciaAgua_f As Double
	Public Property SaltoTermicoAgua_f As Double
	Public Property PerdidaCargaAgua_f As Double

	Public Property T1_c As Double
	Public Property T2_c As Double
	Public Property Tw_c As Double
	Public Property Vw_c As Double

	Public Property PotenciaTotal_c As Double
	Public Property PotenciaAire_c As Double
	Public Property PotenciaAgua_c As Double
	Public Property SaltoTermicoAgua_c As Double
	Public Property PerdidaCargaAgua_c As Double

	Public Property X As Double
	Public Property Y As Double
	Public Property Lpa As Double
	Public Property Lsu As Double
	Public Property VmaxTe As Double
	Public Property VmaxPa As Double
	Public Property VmaxSu As Double
	Public Property TV As Double
	Public Property I As Double
	Public Property Xkr As Double
	Public Property Xw As Double

	Public Property LAMAS As String

	Public Property DIFUSOR As String

	Public Property CONAIREPOS As String

	Public Property CONAIRE As String

	Public Property CONAGUA As String

	Public Property REMATE As String

	Public Property CARCASA As String

	Public Property OPCIONES As String
	Public Property TEXTO As String

	Public Property DLLVERSION As String
	Public Property PRECIO As Double
	Public Property PG As String

End Class
