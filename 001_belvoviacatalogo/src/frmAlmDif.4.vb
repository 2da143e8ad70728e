' Builds the column layout for a printed listing of the rows in dtAlmacen, then hands the table
' and the layout to a report viewer. Imprime uses the product code in miProducto to decide which
' columns appear. Each column is an Object array holding a field name, an item name, a caption
' text, two integers and a trailing code, and all of them are collected in one ArrayList in Add
' order. A first Select adds the per-product descriptive entries, later blocks add the shared
' performance entries and their unit texts, and ImprimeReportViewer receives the finished list.
' Option Compare Text makes the Select Case and =/<> tests on miProducto case-insensitive, while
' the String.Equals calls below still compare case-sensitively.
Option Compare Text

Imports belvovia.datos

Partial Public Class frmAlmDif
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' lblAviso is shown for the whole run and hidden again in Finally whatever the outcome,
    ''' including an empty table or an exception.
    ''' </summary>
    Private Sub Imprime()
        lblAviso.Visible = True
        ' Refresh repaints the form at once, so the notice label appears before the layout and
        ' report work keeps the UI thread busy; without it the label could stay unpainted until
        ' the method returns.
        Me.Refresh()
        Try
            ' With no rows nothing is built or printed; control goes straight to Finally, which
            ' hides the notice again.
            If dtAlmacen.Rows.Count > 0 Then
                ' AL gets one Object array per report entry. Entries are appended in the order
                ' reached below and never removed, so a later block can only add to what an
                ' earlier one chose.
                Dim AL As New ArrayList
                ' The camTexto variables only hold a unit-text array long enough to add it to AL;
                ' reassigning one later does not change an array already in the list, because AL
                ' keeps its own reference to each array.
                Dim camTexto111, camTexto121, camTexto131, camTexto141, camTexto151, camTexto161, camTexto171 As Object()
                Dim camTexto181, camTexto191, camTexto201, camTexto261, camTexto271, campo As Object()

                ' Per-product descriptive entries. Every branch starts with campo1 on TIPO, e.g.
                ' {"campo1","TIPO","MOD",1000,800,1}. The trailing code is 1 for campo1, MONTAJE
                ' and 2 for most other descriptive entries, while the shared performance entries
                ' added later all use 3.
                Select Case miProducto
                    Case "4DE"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1700, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "AIRE", "Vz/Va", 500, 4600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DK(%)", 550, 5150, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo6", "LAMAS", "Lm", 600, 4800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "SAK", "", 600, 4800}
                        AL.Add(campo)
                    Case "4DF"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1700, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "AIRE", "Vz/Va", 500, 4600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DK(%)", 550, 5150, 2}
                        AL.Add(campo)
                    ' CDD alone has CAUDAL and MONTAJE entries, both with an empty caption, which
                    ' pushes NW to 1900.
                    Case "CDD"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "CAUDAL", "", 100, 1700, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "MONTAJE", "", 100, 1800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "NW", "NW", 400, 1900, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "AIRE", "Vz/Va", 500, 4600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo6", "COMPUERTA", "DK(%)", 550, 5150, 2}
                        AL.Add(campo)
                    ' DQJ and DQJF share one layout; it differs from 4DE by the DS(%) caption for
                    ' COMPUERTA, LAMAS at 5750 and a TECHO entry at 6200 in place of SAK.
                    Case "DQJ", "DQJF"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1700, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "AIRE", "Vz/Va", 500, 4600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DS(%)", 550, 5150, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo6", "LAMAS", "LM", 400, 5750, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "TECHO", "Decke", 500, 6200, 2}
                        AL.Add(campo)
                    ' Same as the DQJ layout but with the caption Vz instead of Vz/Va for AIRE and
                    ' without the TECHO entry.
                    Case "DQJSL", "DQJSLC"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1700, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "AIRE", "Vz", 500, 4600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DS(%)", 550, 5150, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo6", "LAMAS", "LM", 400, 5750, 2}
                        AL.Add(campo)
                    ' The DSC family uses L instead of NW as its second entry and packs the values
                    ' closer (1800 to 5000). Only DSC, DSCPL and DSCU of this group reappear in
                    ' the later caudal and VZU lists, so DSCL, DSCXL and DSCXLS fall to the
                    ' defaults there.
                    Case "DSC", "DSCPL", "DSCU", "DSCL", "DSCXL", "DSCXLS"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "L", "L", 600, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "COMPUERTA", "DK(%)", 600, 3000, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo6", "LAMAS", "LM", 600, 3700, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "RANURAS", "S", 600, 4400, 2}
                        AL.Add(campo)
                        ' DSCPL is the one member of the group without OPCIONES; e.g. DSCU ends
                        ' this branch with seven entries, DSCPL with six.
                        If Not miProducto.Equals("DSCPL") Then
                            campo = New Object() {"campo8", "OPCIONES", "", 1400, 5000, 2}
                            AL.Add(campo)
                        End If
                    ' The DSX layouts caption campo1 as TYP rather than MOD.
                    Case "DSX", "DSXL", "DSXW"
                        campo = New Object() {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "L", "L", 600, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        AL.Add(campo)
                        ' DSXW skips LAMAS, but RANURAS keeps its 5600 value, so no later entry
                        ' moves to fill the gap.
                        If Not miProducto.Equals("DSXW") Then
                            campo = New Object() {"campo6", "LAMAS", "LM", 1400, 4100, 2}
                            AL.Add(campo)
                        End If
                        campo = New Object() {"campo7", "RANURAS", "S", 1400, 5600, 2}
                        AL.Add(campo)
                    Case "DAV"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz/Va", 450, 2500, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        AL.Add(campo)
                    Case "DHV"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz/Va", 500, 2300, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "SAK", "", 600, 4800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DK(%)", 600, 5500, 2}
                        AL.Add(campo)
                    ' IDA/IGA and IKA get the same three entries here; IKA is listed separately
                    ' because it is treated differently further down, where it loses ATOK and XKR.
                    Case "IDA", "IGA"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "SAK", "", 600, 2200, 2}
                        AL.Add(campo)
                    Case "PIL"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz/Va", 450, 2300, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "COMPUERTA", "DK(%)", 1000, 3000, 2}
                        AL.Add(campo)
                    Case "IKA"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "SAK", "", 600, 2200, 2}
                        AL.Add(campo)
                    Case "DSA"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "L", "L", 600, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz", 450, 2500, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "COMPUERTA", "DK(%)", 600, 3000, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "RANURAS", "S", 600, 4400, 2}
                        AL.Add(campo)
                    Case "DBB"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        ' DBB adds campo3 before campo2 and uses B as the item name with caption
                        ' H, so the list order differs from the field numbering.
                        campo = New Object() {"campo3", "L", "L", 600, 2400, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "B", "H", 600, 1600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "CARAS", "S", 600, 3200, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DK(%)", 600, 4000, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "TECHO", "Decke", 1000, 5200, 2}
                        AL.Add(campo)
                    Case "PUSH"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "LAMAS", "LM", 400, 2300, 2}
                        AL.Add(campo)
                        ' PUSH captions COMPUERTA as DK(º), where the other products use DK(%) or
                        ' DS(%).
                        campo = New Object() {"campo4", "COMPUERTA", "DK(º)", 1000, 2800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "DV", "DV(%)", 1000, 3900, 2}
                        AL.Add(campo)
                    Case "SIA"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "L", "L", 600, 1800, 2}
                        AL.Add(campo)
                    Case "SARQP"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 600, 1800, 2}
                        AL.Add(campo)
                        ' SARQP's caption for RANURAS comes from traTex("NUMERO") at run time
                        ' instead of a literal.
                        campo = New Object() {"campo3", "RANURAS", traTex("NUMERO"), 500, 2600, 2}
                        AL.Add(campo)
                    Case "QA"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 600, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "L", "L", 600, 2600, 2}
                        AL.Add(campo)
                    Case "WDA"
                        campo = New Object() {"campo1", "TIPO", "TYP", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "COMPUERTA", "DK(%)", 1000, 2300, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "OPCIONES", "-", 300, 3400, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "DS", "DS", 300, 3800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo6", "RS", "RS", 300, 4200, 2}
                        AL.Add(campo)
                    ' LWD also adds its entries out of numeric order and ends with campo4 (SAK).
                    Case "LWD"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "H", "H", 600, 2400, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "L", "L", 600, 1600, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo5", "COMPUERTA", "DK(%)", 600, 4000, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo7", "TECHO", "Decke", 1000, 5200, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "SAK", "S", 600, 3200, 2}
                        AL.Add(campo)
                    Case "STV", "TVO", "SVAFF", "SVAFS"
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 400, 1800, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo3", "AIRE", "Vz/Va", 450, 2300, 2}
                        AL.Add(campo)
                        campo = New Object() {"campo4", "SEPARA", "S(mm)", 1000, 3000, 2}
                        AL.Add(campo)
                    ' Any code not listed above, including BDA, ABLA, DQF, DQJAR, KWB and the
                    ' hyphenated codes tested later, gets only TIPO and NW.
                    Case Else
                        campo = New Object() {"campo1", "TIPO", "MOD", 1000, 800, 1}
                        AL.Add(campo)
                        campo = New Object() {"campo2", "NW", "NW", 600, 1800, 2}
                        AL.Add(campo)
                End Select

                ' Unit text for campo11. texto111 carries m³/h and the value 6950, matching
                ' campo11 in the ABLA and default branches below; the other campo11 branches use
                ' 6900.
                Select Case miProducto
                    ' These codes get no m³/h text, yet DSX, DSC, DSCPL and DSCU still receive a
                    ' campo11 entry below.
                    Case "DSX", "DSC", "DSCPL", "DSCU", "DSX-XXL", "DSX-XXL-W"
                    ' NO IMPRIME CAUDAL
                    Case Else
                        camTexto111 = New Object() {"texto111", "", "m³/h", 650, 6950, 3}
                        AL.Add(camTexto111)
                End Select

                ' campo11 always reads VZU; only its caption and the two numbers change with the
                ' product.
                Select Case miProducto
                    Case "ABLA"
                        campo = New Object() {"campo11", "VZU", "Vab", 650, 6950, 3}
                        AL.Add(campo)
                    Case "DQJSL", "DQJSLC"
                        campo = New Object() {"campo11", "VZU", "Vzu", 700, 6900, 3}
                        AL.Add(campo)
                    ' Example: for DAV this branch adds {"campo11","VZU","Vzu/Vab",700,6900,3},
                    ' and because DAV is not excluded above it also has texto111 at 6950.
                    Case "DQJ", "DQF", "PIL", "DSX", "DSC", "DSCPL", "DSCU", "4DE", "4DF", "DO-SR", "KWB", "SV", "DAV", "DAV-F", "SIA", "DQJAR", "DHV"
                        campo = New Object() {"campo11", "VZU", "Vzu/Vab", 700, 6900, 3}
                        AL.Add(campo)
                    Case Else
                        campo = New Object() {"campo11", "VZU", "Vzu", 650, 6950, 3}
                        AL.Add(campo)
                End Select

                ' Each unit text shares its number with its field: 7800 with LWA and 8400 with
                ' APT.
                camTexto121 = New Object() {"texto121", "", "dB(A)", 500, 7800, 3}
                AL.Add(camTexto121)
                camTexto131 = New Object() {"texto131", "", "Pa", 500, 8400, 3}
                AL.Add(camTexto131)

                ' LWA and APT are the last entries every product receives; everything after this
                ' point depends on the product code.
                campo = New Object() {"campo12", "LWA", "Lwa", 500, 7800, 3}
                AL.Add(campo)
                campo = New Object() {"campo13", "APT", "Δpt", 500, 8400, 3}
                AL.Add(campo)

                If miProducto <> "DQJAR" Then
                    Select Case miProducto
                        ' These codes print a single campo14 captioned x+y and never get campo15
                        ' (Y), because the Y entry exists only in the Case Else branch.
                        Case "DSXL", "DSXW", "DHV", "DQF", "KWB", "DQJSL", "DQJSLC", "SARQP", "SAQ", "SAR", "IDA", "IKA", "DAV", "DAV-F", "SIA", "PIL", "4DF", "CDD", "LWD"
                            camTexto141 = New Object() {"texto141", "", "m", 500, 9000, 3}
                            AL.Add(camTexto141)
                            campo = New Object() {"campo14", "X", "x+y", 500, 9000, 3}
                            AL.Add(campo)
                        ' Everything else gets X and Y separately: X unless BDA or DSA, and Y
                        ' unless PUSH or QA. For example, QA gets only X, while DSA and BDA get
                        ' only Y.
                        Case Else
                            If Not (miProducto.Equals("BDA") Or miProducto.Equals("DSA")) Then
                                camTexto141 = New Object() {"texto141", "", "m", 500, 9000, 3}
                                AL.Add(camTexto141)
                                campo = New Object() {"campo14", "X", "X", 500, 9000, 3}
                                AL.Add(campo)
                            End If
                            If Not (miProducto.Equals("PUSH") Or miProducto.Equals("QA")) Then
                                camTexto151 = New Object() {"texto151", "", "m", 500, 9600, 3}
                                AL.Add(camTexto151)
                                campo = New Object() {"campo15", "Y", "Y", 500, 9600, 3}
                                AL.Add(campo)
                            End If
                    End Select
                    ' DBB has its own velocity and temperature set: three m/s values (VMAX, VMAXS,
                    ' VMAXM) at 10200, 10800 and 11400, then ATOK and XKR.
                    If miProducto = "DBB" Then
                        camTexto161 = New Object() {"texto161", "", "m/s", 500, 10200, 3}
                        AL.Add(camTexto161)
                        campo = New Object() {"campo16", "VMAX", "Vmax", 500, 10200, 3}
                        AL.Add(campo)
                        camTexto171 = New Object() {"texto171", "", "m/s", 500, 10800, 3}
                        AL.Add(camTexto171)
                        campo = New Object() {"campo17", "VMAXS", "VmaxS", 500, 10800, 3}
                        AL.Add(campo)
                        camTexto181 = New Object() {"texto181", "", "m/s", 500, 11400, 3}
                        AL.Add(camTexto181)
                        campo = New Object() {"campo18", "VMAXM", "VmaxM", 500, 11400, 3}
                        AL.Add(campo)
                        ' In this branch campo19 is ATOK and campo20 is XKR. The Else branch uses
                        ' campo18 for ATOK, campo19 for XKR and campo20 for YH, so a field name
                        ' does not map to the same item across branches.
                        camTexto191 = New Object() {"texto191", "", "K", 500, 12600, 3}
                        AL.Add(camTexto191)
                        campo = New Object() {"campo19", "ATOK", "Δtok", 500, 12600, 3}
                        AL.Add(campo)
                        ' XKR's unit text uses 12000 although it is added after the 12600 entry;
                        ' here and below, position in AL follows Add order, not these numbers.
                        camTexto201 = New Object() {"texto201", "", "m", 500, 12000, 3}
                        AL.Add(camTexto201)
                        campo = New Object() {"campo20", "XKR", "Xkr", 500, 12000, 3}
                        AL.Add(campo)
                    Else
                        ' On the non-DBB path, each block adds a unit text together with its field
                        ' and is skipped for its own list of codes. For example, BDA gets none of
                        ' VMAX, XKR, ATOH or YH but does get ATOK.
                        If Not miProducto.Equals("BDA") Then
                            camTexto161 = New Object() {"texto161", "", "m/s", 500, 10200, 3}
                            AL.Add(camTexto161)
                            campo = New Object() {"campo16", "VMAX", "Vmax", 500, 10200, 3}
                            AL.Add(campo)
                        End If
                        ' SARQP, IKA and DSA lose ATOK. The Adds in this path run 10200, 11400,
                        ' 12000, 10800, 12600, which is not ascending.
                        If Not (miProducto.Equals("SARQP") Or miProducto.Equals("IKA") Or miProducto.Equals("DSA")) Then
                            camTexto181 = New Object() {"texto181", "", "K", 500, 11400, 3}
                            AL.Add(camTexto181)
                            campo = New Object() {"campo18", "ATOK", "Δtok", 500, 11400, 3}
                            AL.Add(campo)
                        End If
                        If Not (miProducto.Equals("BDA") Or miProducto.Equals("SARQP") Or miProducto.Equals("PUSH") Or miProducto.Equals("QA") Or
                            miProducto.Equals("IKA") Or miProducto.Equals("DSA")) Then
                            camTexto191 = New Object() {"texto191", "", "m", 500, 12000, 3}
                            AL.Add(camTexto191)
                            campo = New Object() {"campo19", "XKR", "Xkr", 500, 12000, 3}
                            AL.Add(campo)
                        End If
                        ' ATOH and YH share the same exclusion list, so a product gets both or
                        ' neither; CDD and LWD get neither, while DAV gets both.
                        If Not (miProducto.Equals("DQF") Or miProducto.Equals("BDA") Or
                            miProducto.Equals("SARQP") Or miProducto.Equals("DSCPL") Or
                            miProducto.Equals("QA") Or miProducto.Equals("4DF") Or miProducto.Equals("4DE") Or miProducto.Equals("CDD") Or miProducto.Equals("LWD")) Then
                            camTexto171 = New Object() {"texto171", "", "K", 500, 10800, 3}
                            AL.Add(camTexto171)
                            campo = New Object() {"campo17", "ATOH", "Δtoh", 500, 10800, 3}
                            AL.Add(campo)
                        End If
                        If Not (miProducto.Equals("DQF") Or miProducto.Equals("BDA") Or
                            miProducto.Equals("SARQP") Or miProducto.Equals("DSCPL") Or
                            miProducto.Equals("QA") Or miProducto.Equals("4DF") Or miProducto.Equals("4DE") Or miProducto.Equals("CDD") Or miProducto.Equals("LWD")) Then
                            camTexto201 = New Object() {"texto201", "", "m", 500, 12600, 3}
                            AL.Add(camTexto201)
                            campo = New Object() {"campo20", "YH", "Yh", 500, 12600, 3}
                            AL.Add(campo)
                        End If
                    End If
                    ' QA is the only code reaching this point that does not get campo21 (I).
                    If Not miProducto.Equals("QA") Then
                        campo = New Object() {"campo21", "I", "I", 500, 13200, 3}
                        AL.Add(campo)
                    End If
                    ' TV is added for every code except DQJAR. The camTexto261 variable is reused
                    ' here for campo22 and reassigned below for DAV, but the campo22 array stays
                    ' in AL either way.
                    camTexto261 = New Object() {"campo22", "TV", "TV", 500, 13800, 3}
                    AL.Add(camTexto261)

                    ' Only DAV also gets EH and Xa with their m texts; all four entries use 12600,
                    ' the same value as the YH entry DAV already received above.
                    If miProducto.Equals("DAV") Then
                        camTexto261 = New Object() {"texto261", "", "m", 500, 12600, 3}
                        AL.Add(camTexto261)
                        campo = New Object() {"campo26", "EH", "EH", 500, 12600, 3}
                        AL.Add(campo)
                        camTexto271 = New Object() {"texto271", "", "m", 500, 12600, 3}
                        AL.Add(camTexto271)
                        campo = New Object() {"campo27", "Xa", "Xa", 500, 12600, 3}
                        AL.Add(campo)
                    End If
                End If
                ' Everything is passed on in one call: the rows, the finished layout, the form
                ' title text, the ListadoDif report resource and _reportViewerDif. AL must be
                ' complete here, since nothing is added afterwards.
                ImprimeReportViewer(dtAlmacen, AL, miTitulo.Text, BELVOVIA.Reports.Enums.eResourceCatalogo.ListadoDif, _reportViewerDif)
            End If
        Catch ex As datos.Excepcion.clsError
            ' Errors of type clsError are shown as they are; any other exception is wrapped in
            ' objError with the annex text Configurador before being shown.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
            ' Runs after success, an empty table or either catch, so the notice never stays
            ' visible.
            lblAviso.Visible = False
        End Try
    End Sub

End Class
