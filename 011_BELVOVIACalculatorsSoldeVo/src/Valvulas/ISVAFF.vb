Namespace Valvulas
''' <summary>
''' Contract of the SVAFF valve calculator.
''' </summary>
Public Interface ISVAFF
    Inherits IValvulas

    Sub llenaTIPOs()
    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
    Function separaME(lin As DataRow) As Boolean
End Interface

''' <summary>
''' Contract of the SVAFS valve calculator.
''' </summary>
Public Interface ISVAFS
    Inherits IValvulas
End Interface

End Namespace
