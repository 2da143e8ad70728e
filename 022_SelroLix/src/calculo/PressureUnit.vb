' Pressure unit choices numbered from 0 (Pa) to 6 (kPa) in declaration order.
Namespace calculo
Public Enum PressureUnit
    Pa
    mmH2O
    mH2O
    Atm
    bar
    kgpcm2
    kPa
End Enum
End Namespace
