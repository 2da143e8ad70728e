' Declares untyped ArrayList lookups that are all filtered by the constru string. Only dameAlturas
' also takes the obtura flag.
Namespace Reguladores
Public Interface IVRAOLDdim
    Function dameBases(Altura As Integer, compara As String, constru As String) As ArrayList
    Function dameAlturas(base As Integer, compara As String, obtura As Boolean, constru As String) As ArrayList
    Function dameDiametros(forma As String, constru As String) As ArrayList
End Interface
End Namespace
