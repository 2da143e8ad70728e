' Defines a contract of write-only inputs and read-only results, so callers cannot read back what
' they set. It also exposes motor, exception and model collections. creaCodigo, sacaTexto and
' Regulacion each come in two overloads, one for a DataRow and one for a typed objVRAQ.
Imports System.Data

Namespace Reguladores
Public Interface IVRAQ

    ReadOnly Property PresionMinima As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property GetVRAQ As List(Of objVRAQ)
    WriteOnly Property Idioma As String
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Ejecucion As String
    WriteOnly Property Modo As String
    WriteOnly Property Material As String
    WriteOnly Property DS As String
    WriteOnly Property Compuerta As String
    WriteOnly Property ZSQ As String
    WriteOnly Property BaseX As Integer
    WriteOnly Property AlturaX As Integer
    WriteOnly Property Base As Integer
    WriteOnly Property Altura As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS() As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double
    ReadOnly Property RegulaOut As Boolean

    ''' <summary>
    ''' Motores is a plain List(Of Motor), while MotoresNew and ExcepcionesNew use dedicated types.
    ''' Implementers must provide all of these views.
    ''' </summary>
    ReadOnly Property Motores As List(Of Motor)
    ReadOnly Property MotoresNew As MotoresVRAQ
    ReadOnly Property ExcepcionesNew As ExcepcionesVRAQ
    ReadOnly Property Modelos As List(Of ModelosVRAQDTO)

    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    Function SacaVzuVRAQ(Motor As String, Ejecucion As String, VsMin As Double, VsMax As Double, b As Integer, h As Integer, Optional bx As String = "", Optional hx As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String

    ''' <summary>
    ''' Because these members are overloaded for DataRow and objVRAQ, an implementer must supply
    ''' both forms of each.
    ''' </summary>
    Function creaCodigo(l As objVRAQ) As String
    Function sacaTexto(l As objVRAQ) As String
    ''' <summary>
    ''' Vs defaults to 12 when omitted. That literal is embedded in callers when they are compiled,
    ''' so editing it here does not change callers that are already built.
    ''' </summary>
    Function VzuMax(codigo As String, Optional Vs As Double = 12) As Integer

    Sub Regulacion(l As DataRow)
    Sub Regulacion(l As objVRAQ)

End Interface
End Namespace
