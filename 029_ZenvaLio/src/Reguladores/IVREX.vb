Imports System.Data

Namespace Reguladores
''' <summary>
''' Implementers must provide every member declared here; callers read results only through the
''' read-only properties and supply inputs only through the write-only ones.
''' </summary>
Public Interface IVREX

    ''' <summary>
    ''' Nothing in the interface can assign these read-only results, so their values come from the
    ''' implementing class.
    ''' </summary>
    ReadOnly Property PresionMinima As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property GetVREX As List(Of objVREX)
    ''' <summary>
    ''' Callers can set these write-only inputs but cannot read them back through this interface, so
    ''' any defaults or checks live in the implementation.
    ''' </summary>
    WriteOnly Property Idioma As String
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Compuerta As String
    WriteOnly Property Conexion As String
    WriteOnly Property Modo As String
    WriteOnly Property Material As String
    WriteOnly Property DS As String
    Writeonly Property NWX As Integer
    Writeonly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    ''' <summary>
    ''' The empty parentheses declare no parameter; the property takes a whole Integer array.
    ''' </summary>
    WriteOnly Property limitesVS() As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double

    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    ''' <summary>
    ''' Unlike the VRAQ and VRAR versions, the first argument is the model rather than the motor,
    ''' and a single d replaces b and h.
    ''' </summary>
    Function SacaVzuVREX(Modelo As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()

    ''' <summary>
    ''' Both take a single DataRow, so callers pass one row at a time.
    ''' </summary>
    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String

End Interface
End Namespace
