' Declares a contract shaped like IClsMAKS, with inputs going in through write-only properties and
' results coming out through read-only ones. There are differences: APT and LWA are Integer here,
' Corta is a Boolean, getModelos is a property rather than a function, and lLim and getMedidas
' depend on an nbs flag. NBScode, Material, Barniz and Marco are read/write, so a caller can both
' set and inspect those choices.
Imports System.Runtime.InteropServices

Public Interface iClsMWSK
    WriteOnly Property Idioma As String
    WriteOnly Property Altura As Integer
    WriteOnly Property AlturaX As Integer

    WriteOnly Property APT As Integer
    ReadOnly Property AptLim As Integer()

    WriteOnly Property Base As Integer
    WriteOnly Property BaseX As Integer

    ReadOnly Property bLim As Integer()
    WriteOnly Property Calculo As calculo.clsGeneral.Calculado
    WriteOnly Property Celda100 As Boolean
    WriteOnly Property Celda200 As Boolean
    WriteOnly Property CeldaAero As Boolean
    ReadOnly Property Contador As Integer

    WriteOnly Property Corta As Boolean
    WriteOnly Property Atenuaciones As DTOs.LwaDTO

    WriteOnly Property Inicial As DTOs.LwaDTO
    ReadOnly Property FreLim As Integer()

    ReadOnly Property getModelos As DataTable
    ReadOnly Property GetMWSK As List(Of DTOs.MWSKDto)
    ReadOnly Property hLim As Integer()
    ''' <summary>
    ''' lLim is a parameterized property, so every read passes nbs and may return a different array
    ''' for True and for False. getMedidas takes the same flag.
    ''' </summary>
    ReadOnly Property lLim(nbs As Boolean) As Integer()
    Function getMedidas(nbs As Boolean) As String()
    WriteOnly Property Longitud As Integer
    WriteOnly Property LongX As Integer
    WriteOnly Property LWA As Integer
    ReadOnly Property LwaLim As Integer()
    ReadOnly Property Mensaje As String

    WriteOnly Property Modelo As String
    WriteOnly Property Tipo As String

    WriteOnly Property NUMCELDAS As Integer
    WriteOnly Property LIMCELDAS As Integer
    ReadOnly Property oPotencia1 As Integer

    WriteOnly Property Origen As String
    WriteOnly Property Potencia As Integer
    WriteOnly Property S As Integer
    WriteOnly Property salto As Integer
    ReadOnly Property Total As Integer
    WriteOnly Property VC As Double
    ReadOnly Property VcLim As Integer()
    WriteOnly Property VS As Double
    ReadOnly Property VsLim As Integer()
    WriteOnly Property VZU As Integer
    ReadOnly Property VzuLim As Integer()
    ReadOnly Property RiLim As Integer()
    Property NBScode As String
    Property Material As String
    Property Barniz As String
    Property Marco As String
    Sub Iniciame()
    ''' <summary>
    ''' Because elFormulario is Optional with a Nothing default, callers may omit it. When a
    ''' variable is supplied, ByRef still lets an implementation reassign it.
    ''' </summary>
    Sub llenaModelos(Optional ByRef elFormulario As Object = Nothing)
    Sub llenaModelos(cuantos As Integer)
    ''' <summary>
    ''' Same parameter list as the IClsMAKS pair, with Vs as Double and Vzu as Integer, so a Vs
    ''' converted to Vzu and back drops any fraction.
    ''' </summary>
    Function VzuToVs(Vzu As Integer, nCeldas As Integer, Espacio As Integer, H As Integer) As Double
    Function VsToVzu(Vs As Double, nCeldas As Integer, Espacio As Integer, H As Integer) As Integer 'Devuelve Vzu
End Interface
