Namespace REJILLAS
''' <summary>
''' Interface Pública for AL
''' </summary>
Public Interface IAL
    Inherits IRejillas
End Interface
''' <summary>
''' Interface Pública for BSG
''' </summary>
Public Interface IBSG
    Inherits IRejillas
End Interface
''' <summary>
''' Interface Pública for IB-Q
''' </summary>
Public Interface IIBQ
    Inherits IRejillas
End Interface
''' <summary>
''' Interface Pública for IB-R
''' </summary>
Public Interface IIBR
    Inherits IRejillas
End Interface
''' <summary>
''' Interface Pública for KG
''' </summary>
Public Interface IKG
    Inherits IRejillas
End Interface
''' <summary>
''' Interface Pública for PA
''' </summary>
Public Interface IPA
    Inherits IRejillas
End Interface
''' <summary>
''' Interface Pública for LK
''' </summary>
Public Interface ILK
    Inherits IRejillas

    Sub llenaTIPOs()

    Function nuevalinea(ByRef dtModelos As DataTable) As DataRow

    Sub calculoLK(ByRef la As DataRow, K As DataRow)

    Function buscaCoe(linACT As DataRow) As DataRow

    Sub iniLimites()

End Interface
End Namespace
