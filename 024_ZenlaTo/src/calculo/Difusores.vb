Namespace calculo
  ''' <summary>Enumerador de unidades de longitud.</summary>
  Public Enum LengthUnit
    ''' <summary>Milímetro.</summary>
    mm
    ''' <summary>Centímetro.</summary>
    cm
    ''' <summary>Metros.</summary>
    m
  End Enum

  ''' <summary>Enumerador de unidades de caudal.</summary>
  Public Enum FlowUnit
    ''' <summary>Metro cúbico por hora.</summary>
    m3ph
    ''' <summary>Litros por segundo.</summary>
    lps
    ''' <summary>Litros por hora.</summary>
    lph
  End Enum



  ''' <summary>Enumerador de unidades de presión.</summary>
  Public Enum PressureUnit
    ''' <summary>Pascal.</summary>
    Pa
    ''' <summary>Milímetros de columna de agua.</summary>
    mmH2O
    ''' <summary>Metros de columna de agua.</summary>
    mH2O
    ''' <summary>Atmósfera.</summary>
    Atm
    ''' <summary>Bar.</summary>
    bar
    ''' <summary>Kilogramos por centímetro cuadrado.</summary>
    kgpcm2
    ''' <summary>Kilolpascales.</summary>
    kPa
  End Enum

  ''' <summary>Enumerador de unidades de temperatura.</summary>
  Public Enum TemperatureUnit
    ''' <summary>Celsius.</summary>
    Celsius
    ''' <summary>Fahrenheit.</summary>
    Fahrenheit
    ''' <summary>Kelvins.</summary>
    Kelvins
  End Enum


  ''' <summary>Enumerador de unidades de potencia.</summary>
  Public Enum PowerUnit
    ''' <summary>
    ''' All enums here number their members from 0 in declaration order, e.g. mm = 0, cm = 1, m = 2.
    ''' Inserting or reordering members changes any stored integer values. 1 kW equals 1000 W.
    ''' </summary>
    W
    kW
  End Enum

End Namespace
