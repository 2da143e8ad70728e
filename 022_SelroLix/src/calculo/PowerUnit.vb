' Power unit choices; W is 0 and kW is 1, since no values are assigned.
Namespace calculo
Public Enum PowerUnit
    W
    kW
End Enum
End Namespace
