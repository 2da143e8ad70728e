' Flow unit choices; with no explicit values, m3ph, lps and lph are 0, 1 and 2.
Namespace calculo
Public Enum FlowUnit
    m3ph
    lps
    lph
End Enum
End Namespace
