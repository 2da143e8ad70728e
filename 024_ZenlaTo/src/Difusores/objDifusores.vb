' Declares nine property-only classes, each deriving from objDifusorBase, that share L, COMPUERTA,
' AIRE, LAMAS and RANURAS and differ by at most one extra property. None holds logic, so unset
' values stay at the language defaults: 0 for the Integer properties and Nothing for the String
' ones.
Namespace Difusores
''' <summary>
''' The common properties are redeclared in every class rather than in the base, so renaming or
''' retyping one means editing all nine classes.
''' </summary>
Public Class objDsc
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
    ''' <summary>
    ''' TEMPERATURA appears only here and in objDscPlaster, which has the same property set as this
    ''' class.
    ''' </summary>
    Public Property TEMPERATURA As String
End Class
Public Class objDscPlaster
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
    Public Property TEMPERATURA As String
End Class
Public Class objDscCurv
    Inherits objDifusorBase
    Public Property L As Integer
    ''' <summary>
    ''' R appears only here and in objDscP, and these two classes have the same property set.
    ''' </summary>
    Public Property R As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
End Class
Public Class objDscP
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property R As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
End Class
Public Class objDscxl
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
    ''' <summary>
    ''' SAK appears only here and in objDscl, which has the same property set.
    ''' </summary>
    Public Property SAK As String
End Class
Public Class objDscl
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
    Public Property SAK As String
End Class
''' <summary>
''' This class, objDSXL and objDSXW carry only the common properties and are identical in shape.
''' </summary>
Public Class objDSX
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
End Class
Public Class objDSXL
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
End Class
Public Class objDSXW
    Inherits objDifusorBase
    Public Property L As Integer
    Public Property COMPUERTA As String
    Public Property AIRE As String
    Public Property LAMAS As String
    Public Property RANURAS As Integer
End Class
End Namespace
