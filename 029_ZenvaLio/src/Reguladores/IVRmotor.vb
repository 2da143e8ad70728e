' Declares a DataTable listing and a lookup that returns one DataRow for a given Tipo and motor
' number.
Imports System.Data

Namespace Reguladores
Public Interface IVRmotor
    Function listaMotores() As DataTable
    Function buscaMotor(Tipo As String, motor As Integer) As DataRow
End Interface
End Namespace
