' Length unit choices; mm, cm and m take 0, 1 and 2 in declaration order.
Namespace calculo
Public Enum LengthUnit
    mm
    cm
    m
End Enum
End Namespace
