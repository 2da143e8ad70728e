Option Compare Text

''' <summary>
''' The grid of all models of a round damper (BSK-RPR, BSK-RPR-EU): the same screen as
''' frmDatosBKQ, with the nominal diameter NW as rows and the length L as columns.
''' </summary>
Public Class frmDatosBKR
    Inherits frmDatosBKQ

    Public Sub New(ByRef misDatos As DataTable, ByRef tipo As String, ByRef VZUlm() As Integer, ByRef VSlm() As Double, ByRef APlm() As Integer, ByRef LWAlm() As Integer)
        MyBase.New(misDatos, tipo, VZUlm, VSlm, APlm, LWAlm)
    End Sub

    Protected Overrides ReadOnly Property ejeFila As String
        Get
            Return "NW"
        End Get
    End Property

    Protected Overrides ReadOnly Property ejeColumna As String
        Get
            Return "L"
        End Get
    End Property

End Class
