' Declares a DISA calculation service that takes many write-only inputs and is read back through
' Mensaje, Contador, Total, getModelos, getDISA and a family of array properties. Rows from a
' DataTable are the unit of work: sacaTexto, creaCodigo and the miVelocidad Subs all take a
' DataRow, while PuntoRocio and riesgoRocio work on plain numbers. Iniciame and misModelos take no
' arguments and return nothing, so they act only on the implementation's state.
Imports System.Data
Namespace disa
Public Interface IDISA
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    WriteOnly Property Idioma As String

    WriteOnly Property CalcPs As Boolean
    WriteOnly Property Modelo As String
    WriteOnly Property Uso As String
    WriteOnly Property Tubos As Integer
    WriteOnly Property Ranuras As Integer
    WriteOnly Property Toberas As String
    WriteOnly Property Longitud As Integer
    ''' <summary>
    ''' NW is a String here, while the NBS service types its Nw as Integer.
    ''' </summary>
    WriteOnly Property NW As String
    WriteOnly Property Conexiones As Integer
    WriteOnly Property Diametro As Integer
    WriteOnly Property LongitudX As Integer
    WriteOnly Property DiametroX As Integer
    WriteOnly Property Ps As Double
    WriteOnly Property V As Double
    ''' <summary>
    ''' The _F and _C groups match member for member: T1, T2, ATW, TR, TW and VW.
    ''' </summary>
    WriteOnly Property T1_F As Double
    WriteOnly Property T2_F As Double
    WriteOnly Property ATW_F As Double
    WriteOnly Property TR_F As Double
    WriteOnly Property TW_F As Double
    WriteOnly Property VW_F As Double
    WriteOnly Property T1_C As Double
    WriteOnly Property T2_C As Double
    WriteOnly Property ATW_C As Double
    WriteOnly Property TR_C As Double
    WriteOnly Property TW_C As Double
    WriteOnly Property VW_C As Double
    WriteOnly Property X As Double
    WriteOnly Property Y As Double
    WriteOnly Property Lpa As Double
    WriteOnly Property Lsu As Double
    WriteOnly Property Lamas As String
    WriteOnly Property Difusor As String
    WriteOnly Property ConAirePos As String
    WriteOnly Property ConAire As String
    WriteOnly Property ConAgua As String
    WriteOnly Property Remate As String
    WriteOnly Property Carcasa As String
    WriteOnly Property Opciones As String
    WriteOnly Property Bandeja As String

    ReadOnly Property getModelos As DataTable
    ReadOnly Property getDISA As List(Of objDisa)
    ReadOnly Property VelocidadBocas As Boolean

    Sub Iniciame()
    Sub misModelos()

    ''' <summary>
    ''' PsLim, VW_FLim and VW_CLim are Integer arrays; the other array properties are Double arrays.
    ''' </summary>
    ReadOnly Property PsLim As Integer()


    ReadOnly Property VLim As Double()

    ReadOnly Property T1_FLim As Double()
    ReadOnly Property T2_FLim As Double()
    ReadOnly Property ATW_FLim As Double()
    ''' <summary>
    ''' TW_FLim is the only array property that takes an argument, so its values can differ for each
    ''' Modelo passed in; TW_CLim has no such parameter.
    ''' </summary>
    ReadOnly Property TW_FLim(Modelo As String) As Double()

    ReadOnly Property VW_FLim As Integer()

    ReadOnly Property T1_CLim As Double()
    ReadOnly Property T2_CLim As Double()

    ReadOnly Property ATW_CLim As Double()
    ReadOnly Property TW_CLim As Double()

    ReadOnly Property VW_CLim As Integer()
    ReadOnly Property X_Lim As Double()
    ReadOnly Property Y_Lim As Double()

    ReadOnly Property Lpa_Lim As Double()

    ReadOnly Property Lsu_Lim As Double()

    ReadOnly Property HR_Lim As Double()

    ''' <summary>
    ''' Both take the same t2 and rh pair; riesgoRocio also takes tw1 and returns a Boolean instead
    ''' of a number.
    ''' </summary>
    Function PuntoRocio(t2 As Double, rh As Double) As Double
    Function riesgoRocio(t2 As Double, rh As Double, tw1 As Double) As Boolean


    Function sacaTexto(ByVal l As DataRow) As String
    ''' <summary>
    ''' busTexto takes two strings, unlike sacaTexto and creaCodigo, which take a row.
    ''' </summary>
    Function busTexto(ByVal var As String, ByVal opc As String) As String

    Function creaCodigo(ByVal l As DataRow) As String

    ''' <summary>
    ''' The six miVelocidad Subs share one signature, a DataRow plus X, Y, Lpa and Lsu values, and
    ''' return nothing, so their results show only through the implementation's state.
    ''' </summary>
    Sub miVelocidad300(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double)
    Sub miVelocidad601(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double)
    Sub miVelocidadH(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double)
    Sub miVelocidadW(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double)
    Sub miVelocidadB(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double)
    Sub miVelocidad360(l As DataRow, laX As Double, laY As Double, laLpa As Double, laLsu As Double)


End Interface
End Namespace
