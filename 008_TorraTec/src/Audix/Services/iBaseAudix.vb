' Declares the contract of an Audix model service: settable integer limit arrays, write-only
' language and new-code inputs, and read-only counters, message and AudixDTO list. It also
' declares per-type CuadroFN pairs, a validity check for one line, and code-to-description lookups
' for each family of texts.
Imports TorraTec.Audix.DTOs
Imports TorraTec.CuadroFN.DTOs

Namespace Audix.Services
  Public Interface iBaseAudix

    Property VZULim As Integer()

    Property VABLim As Integer()

    Property AptZuLim As Integer()

    Property AptABLim As Integer()

    Property LwaLim As Integer()

    ReadOnly Property VelocidadBocas As Boolean

    WriteOnly Property Idioma As String

    ReadOnly Property Total As Integer
    ReadOnly Property Contador As Integer

    ReadOnly Property getAudix As List(Of AudixDTO)

    ReadOnly Property Mensaje() As String

    WriteOnly Property NuevoCodigo As String

    Sub misModelos()

    Function cuadroFN(ByVal tipo As String) As List(Of ObjCuadroFn)

    Function lineaValida(ByVal linACT As AudixDTO) As Boolean

    Function DescripcionAudix(ByVal codigo As String) As String

    Function DescripcionADSA(ByVal codigo As String) As String

    Function DescripcionADSC(ByVal codigo As String) As String

    Function DescripcionADSX(ByVal codigo As String) As String

    Function DescripcionADSXW(ByVal codigo As String) As String

  End Interface
End Namespace
