' Defines a contract where every input is a write-only property and every result is a read-only
' property. Implementers therefore supply only Set or Get accessors, and callers cannot read back
' a value they assigned. Model data comes out in two forms: a DataTable from getModelos and a
' typed list from GetVQEX. Codes and text are built from one DataRow at a time.
Imports System.Data

Namespace Reguladores
Public Interface IVQEX

    ReadOnly Property PresionMinima As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property GetVQEX As List(Of objVQEX)
    WriteOnly Property Idioma As String
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Compuerta As String
    WriteOnly Property Ejecucion As String
    WriteOnly Property Modo As String
    WriteOnly Property Material As String
    WriteOnly Property DS As String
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

    Function getModelos() As DataTable
    Sub Iniciame()
    Sub llenaModelos()
    ''' <summary>
    ''' bx and hx are optional Strings, while b and h are Integers. VB bakes optional defaults into
    ''' each caller when that caller is compiled, so changing a default here reaches a caller only
    ''' after it is rebuilt.
    ''' </summary>
    Function SacaVzuVQEX(Modelo As String, VsMin As Double, VsMax As Double, b As Integer, h As Integer, Optional bx As String = "", Optional hx As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String

End Interface
End Namespace
