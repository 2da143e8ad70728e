' Defines a contract keyed by NW and NWX that splits its members into write-only inputs and
' read-only results, so callers cannot read back what they set. creaCodigo, sacaTexto and
' Regulacion each come in DataRow and objVRAR overloads. A caller can therefore start from a row
' of the getModelos table or from an item of GetVRAR.
Imports System.Data

Namespace Reguladores
Public Interface IVRAR

    ReadOnly Property MotoresNew As MotoresVRAR
    ReadOnly Property PresionMinima As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property GetVRAR As List(Of objVRAR)
    WriteOnly Property Idioma As String
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Modo As String
    WriteOnly Property Material As String
    WriteOnly Property DS As String
    WriteOnly Property Conexion As String
    WriteOnly Property Compuerta As String
    WriteOnly Property NWX As Integer
    WriteOnly Property NW As Integer
    WriteOnly Property VZU As Integer
    WriteOnly Property VZUbis As Integer
    WriteOnly Property VS As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property limitesVS() As Integer()
    WriteOnly Property AP As Double
    WriteOnly Property LwaAB As Double
    WriteOnly Property LwaST As Double

    ReadOnly Property RegulaOut As Boolean

    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    ''' <summary>
    ''' Takes a single Integer d, where IVQEX and IVRAQ take b and h. The optional cd default is
    ''' compiled into each caller.
    ''' </summary>
    Function SacaVzuVRAR(Motor As String, VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function creaCodigo(l As objVRAR) As String

    Function sacaTexto(l As DataRow) As String
    Function sacaTexto(l As objVRAR) As String

    Sub Regulacion(l As DataRow)
    Sub Regulacion(l As objVRAR)

End Interface
End Namespace
