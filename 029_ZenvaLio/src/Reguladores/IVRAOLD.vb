' Defines a contract that splits its properties into write-only inputs and read-only results, so
' callers cannot read back what they set. Alongside Base and Altura it takes Diametro and
' DiametroX. Its two SacaVzus functions differ in what they take: SacaVzusR takes a model and
' forma, and SacaVzusPPS takes a VsMin to VsMax range. Both take d.
Imports System.Data

Namespace Reguladores
Public Interface IVRAOLD

    ReadOnly Property Mensaje As String
    ReadOnly Property Contador As Integer
    ReadOnly Property Total As Integer
    WriteOnly Property Idioma As String
    WriteOnly Property Modelo As String
    WriteOnly Property Forma As String
    WriteOnly Property MotorTexto As String
    WriteOnly Property Motor As String
    WriteOnly Property Montaje As String
    WriteOnly Property Ds As String
    WriteOnly Property Zsq As String
    WriteOnly Property Aire As String


    WriteOnly Property Construccion As String
    WriteOnly Property Jk As String
    WriteOnly Property BaseX As Integer
    WriteOnly Property AlturaX As Integer
    WriteOnly Property DiametroX As Integer
    WriteOnly Property Base As Integer
    WriteOnly Property Altura As Integer
    WriteOnly Property Diametro As Integer
    WriteOnly Property Vzu As Integer
    WriteOnly Property VzUbis As Integer
    WriteOnly Property Vs As Double
    WriteOnly Property VSbis As Double
    WriteOnly Property LimitesVs As Integer()
    WriteOnly Property Ap As Double
    WriteOnly Property LwaAb As Double
    WriteOnly Property LwaSt As Double
    ''' <summary>
    ''' GetVra is the typed counterpart of the DataTable that GetModelos returns.
    ''' </summary>
    ReadOnly Property GetVra As List(Of objVRAOLD)
    ReadOnly Property RegulaOut As Boolean

    Sub Iniciame()
    Sub LlenaModelos()
    ''' <summary>
    ''' Both SacaVzus variants share the optional cd String. Its default is fixed into each caller
    ''' at compile time.
    ''' </summary>
    Function SacaVzusR(modelo As String, forma As String, d As Integer, Optional cd As String = "") As Integer()
    Function SacaVzusPPS(VsMin As Double, VsMax As Double, d As Integer, Optional cd As String = "") As Integer()
    Function CreaCodigo(l As DataRow) As String
    Function sacaTexto(l As DataRow) As String
    Function GetModelos() As DataTable


End Interface
End Namespace
