' Defines a contract built around NW and NWX instead of base and height. Inputs are exposed only
' as write-only properties and results only as read-only ones. Members such as creaCodigo and
' regulacion take a DataRow. ObjectToRow turns an objVRAPPS from the typed list into that row
' form.
Imports System.Data

Namespace Reguladores
Public Interface IVRAPPS

    ReadOnly Property MotoresNew As MotoresVRAPPS
    ReadOnly Property PresionMinima As Boolean
    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    ReadOnly Property GetVRAPPS As List(Of objVRAPPS)
    WriteOnly Property Idioma As String
    WriteOnly Property Modelo As String
    WriteOnly Property Motor As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Modo As String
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
    Sub regulacion(l As DataRow)
    Function SacaVzuVRAPPS(VsMin As Double, VsMax As Double, nw As Integer, Optional cd As String = "") As Integer()

    Function creaCodigo(l As DataRow) As String
    ''' <summary>
    ''' sinError defaults to True. The default is compiled into each call site, so callers relying
    ''' on it see a change only after they are recompiled.
    ''' </summary>
    Function descripcion(codigo As String, Optional sinError As Boolean = True) As String
    Function ObjectToRow(o As objVRAPPS) As DataRow

End Interface
End Namespace
