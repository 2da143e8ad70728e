Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports belvovia.controles


Partial Public Class frmAlmDif
    Inherits frmBaseA

#Region "declaraciones"
    ''' <summary>
    ''' Builds the result grid columns for the family in miProducto. In every family the identifying
    ''' columns come first and are left-aligned, almost all without a unit. The measured values
    ''' follow, centred and with their unit. The fourth argument is always False and the last always
    ''' True.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        ' Clearing first lets Estilo run again when the family changes without stacking a second
        ' set of columns on the old ones.
        df.Columns.Clear()
        ' Everything up to the closing End With acts on the grid passed in. ByRef would let this
        ' method hand the caller a different grid, but df is never reassigned, so the caller keeps
        ' the same instance that Columns.Clear emptied and that the column constructors below
        ' fill.
        With df
            ' The styling flag and the miStilo call run once per call, before any column exists,
            ' so whatever they set on df is already in place when each miCol constructor receives
            ' it. Moving them below the Select Case would change that order.
            .colorBelvovia = True
            ' The same four arguments are passed whatever the family, and nothing here reads
            ' miProducto, so every per-family difference in the grid comes only from the columns
            ' added below.
            .miStilo(False, True, Nothing, False)

            ' Under Option Compare Text these Case labels match miProducto regardless of case.
            ' There is no Case Else, so a family not listed here leaves the grid with no columns
            ' after the Clear above, and reCol still runs on that empty set.
            Select Case miProducto
                ' Only the first Case label that matches runs. Every block starts with the TIPO
                ' key. Most end with TV; the exceptions are DHV, which ends with YH, DQJAR and the
                ' STV group, which end with APT, and DAV, which ends with Xa.
                Case "DQJ", "DQJF"
                    ' Each miCol instance is not kept; only what its constructor does with df
                    ' matters here. The first argument stays the same across families while the
                    ' second, the header, can differ for it: X appears as X, x+y, x-y or x.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    ' Worked through for DQJ: the six left-aligned columns of 50, 30, 50, 50, 50
                    ' and 50 make 280, and the twelve centred columns from VZU to TV add 405,
                    ' which gives the 685 quoted at the end.
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    ' COMPUERTA is 50 wide in every family that has it except WDA, where it is 20.
                    ' SIA, IKA, IDA, IGA, SARQP, QA, DQF, DQJAR, BDA and the STV group have no
                    ' COMPUERTA column.
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "LAMAS", "Lm", 50, False, alin.izquierda, "", True) : End With
                    ' TECHO, headed Decke, is added only for DQJ, DBB and LWD, and it is 50 wide
                    ' in all three.
                    With New miCol(df, "TECHO", "Decke", 50, False, alin.izquierda, "", True) : End With
                    ' VZU is 45 wide here and in most families. The DSC group, DSX, DSXL, DSXW,
                    ' DAV, DHV and the STV group give it 40.
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    ' LWA and APT, each 35 wide, come straight after VZU in every family, so these
                    ' three are always adjacent. LWD is the only family that puts another centred
                    ' column, VK, ahead of them.
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    ' ATOK is headed Δtok or Δtk depending on the family. SIA, DHV, IKA, DSA,
                    ' SARQP, DQJAR and the STV group have no ATOK column.
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    ' In every family with an ATOH column, YH comes right after it, except IDA and
                    ' IGA, where XKR sits between them.
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DQJSL and DQJSLC share one layout. Compared with DQJ it drops AIRE, TECHO, Y and
                ' X's plain header, and the volume flow header reads only Vzu.
                Case "DQJSL", "DQJSLC"
                    ' For DQJSL the left-aligned widths total 180 and the centred ones 370, so its
                    ' fifteen columns come to 550.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    ' NW is 30 wide in most families and 35 in QA, DQF, DQJAR and BDA.
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "LAMAS", "Lm", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    ' Families that show a separate Y column keep the plain X header. Those headed
                    ' x+y, x-y or x have no Y column. PUSH is the one family with a plain X and no
                    ' Y.
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' SIA's lines carry their length L in place of NW.
                Case "SIA"
                    ' SIA has nine columns: 80 on the left and 250 centred, 330 in all. It has no
                    ' ATOK, ATOH or XKR column.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DSC, DSCPL and DSCU share this layout, differing only in the OPCIONES column
                ' below.
                Case "DSC", "DSCPL", "DSCU", "DSCL", "DSCXL", "DSCXLS"
                    ' Worked through: miProducto equal to DSCPL yields 16 columns whose widths sum
                    ' to 640. DSC, DSCU, DSCL, DSCXL, DSCXLS, or dscpl in lower case (which Option
                    ' Compare Text still routes here) also get OPCIONES, for 17 columns and 690.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    ' LAMAS is 70 wide in this block and in DSX and DSXL, against 50 in DQJ,
                    ' DQJSL, 4DE and PUSH.
                    With New miCol(df, "LAMAS", "Lm", 70, False, alin.izquierda, "", True) : End With
                    ' RANURAS is headed S here, as CARAS is in DBB and SEPARA in the STV group, so
                    ' three different keys share that header across families. SARQP is the only
                    ' family that gives RANURAS a header from traTex.
                    With New miCol(df, "RANURAS", "S", 50, False, alin.izquierda, "", True) : End With
                    ' Unlike the Select Case above, String.Equals compares ordinally and ignores
                    ' Option Compare Text. Only the exact upper-case text DSCPL skips the OPCIONES
                    ' column; DSC, DSCU and any other casing of DSCPL all get it.
                    If Not miProducto.Equals("DSCPL") Then
                        ' When this column is added, every later column in the block moves one
                        ' position to the right. VZU is the seventh column for DSCPL and the
                        ' eighth for the other names in this Case.
                        With New miCol(df, "OPCIONES", "", 50, False, alin.izquierda, "", True) : End With
                    End If
                    ' From VZU on, this block adds the same ten columns whichever way the If went,
                    ' so the only difference between names in this Case is the OPCIONES column.
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DSX repeats the DSC identifiers without OPCIONES and adds ATOH and YH after XKR.
                ' That gives 18 columns, 300 on the left plus 400 centred: 700 in all, the largest
                ' total of any family here.
                Case "DSX"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "LAMAS", "Lm", 70, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "RANURAS", "S", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' Compared with DSX, DSXL drops Y, ATOH and YH and heads X as x+y.
                Case "DSXL"
                    ' DSXL's widths are 300 on the left and 305 centred, 605 in total.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "LAMAS", "Lm", 70, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "RANURAS", "S", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DSXW has the DSXL columns without LAMAS.
                Case "DSXW"
                    ' Taking LAMAS's 70 away from DSXL's 605 gives 535 for DSXW.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "RANURAS", "S", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DAV has no XKR column but keeps ATOK, ATOH and YH. With EH and Xa it totals 180
                ' on the left plus 405 centred, 585.
                Case "DAV"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                    ' DAV alone appends EH and Xa, both in metres, after TV.
                    With New miCol(df, "EH", "EH", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Xa", "Xa", 35, False, alin.centro, "m", True) : End With
                ' PIL and 4DF add exactly the same columns with the same widths and headers, 180
                ' plus 310, 490 in all. A change to one of them must be repeated in the other to
                ' keep them alike.
                Case "PIL"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' 4DE uses DQJ's identifiers with SAK in place of TECHO. Its centred part keeps
                ' the plain X header with a Y column but has no ATOH or YH. That gives 280 plus
                ' 345, 625.
                Case "4DE"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "LAMAS", "Lm", 50, False, alin.izquierda, "", True) : End With
                    ' SAK, OPCIONES, CAUDAL and MONTAJE are given an empty header in every family
                    ' that uses them.
                    With New miCol(df, "SAK", "", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "4DF"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' In CDD the MOD column is 30 wide instead of the usual 50, and CAUDAL and MONTAJE
                ' are only 10 wide each.
                Case "CDD"
                    ' MOD shrinks by 20 here while CAUDAL and MONTAJE add 10 each, so CDD's
                    ' left-aligned part still totals 180. Its centred part equals PIL's, so CDD
                    ' also comes to 490.
                    With New miCol(df, "TIPO", "MOD", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "CAUDAL", "", 10, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "MONTAJE", "", 10, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DO keeps only three left-aligned columns, 130 wide. It has X with Y but no ATOH
                ' or YH, for a total of 475.
                Case "DO"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "DHV"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    ' SAK is added for 4DE, DHV, IKA, IDA, IGA and LWD, always 50 wide. It sits
                    ' just before VZU in each of them except LWD, where VK comes between.
                    With New miCol(df, "SAK", "", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                ' IKA uses the same three left-aligned columns as IDA and IGA, 130 wide. It
                ' differs only by lacking ATOK and XKR, so it totals 440 against their 500.
                Case "IKA"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "SAK", "", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "IDA", "IGA"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "SAK", "", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    ' Only IDA and IGA place XKR after ATOH. In every other family that has both,
                    ' XKR comes first.
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DSA heads AIRE as Z rather than Z/A and Y as lower-case y. It carries no X
                ' column.
                Case "DSA"
                    ' DSA totals 540: MOD, L, AIRE, COMPUERTA and RANURAS make 230, and the nine
                    ' centred columns make 310.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "RANURAS", "S", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "Y", "y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' In DBB the key B is headed H, and CARAS is headed S, the same header RANURAS has
                ' in other families. DBB alone adds VMAXS and VMAXM beside VMAX.
                Case "DBB"
                    ' B, L and CARAS are each only 30 wide here, so DBB's six identifiers total
                    ' 240. The twelve centred columns add 415, for 655 in all.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "B", "H", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "CARAS", "S", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "TECHO", "Decke", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    ' VMAXS and VMAXM reuse VMAX's width, unit and alignment. No other Case adds
                    ' these keys, so editing them here affects only DBB.
                    With New miCol(df, "VMAXS", "VmaxS", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "VMAXM", "VmaxM", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "PUSH"
                    ' PUSH is the only family with a DV column, headed Dv, among its five
                    ' left-aligned identifiers. That gives 230 plus 370, 600.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "LAMAS", "Lm", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "DV", "Dv", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "SARQP"
                    ' SARQP totals 380. It is one of the two families that head X as x-y; DQF is
                    ' the other.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    ' This is the only header taken from traTex rather than written literally. It
                    ' is fetched each time Estilo runs.
                    With New miCol(df, "RANURAS", MyBase.traTex("NUMERO"), 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x-y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "QA"
                    ' QA widens NW to 35 and gives L 55, where every other family that has L gives
                    ' it 30. Its ten columns total 390.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 35, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 55, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    ' QA, DQF and BDA head ATOK as Δtk; every other family heads it Δtok.
                    With New miCol(df, "ATOK", "Δtk", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "DQF"
                    ' DQF has just two identifiers, MOD and NW, 85 wide, then 310 of centred
                    ' columns, 395 in all.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 35, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x-y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtk", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' DQJAR ends after pressure loss, with no throw, velocity or temperature columns.
                Case "DQJAR"
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 35, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    ' APT is DQJAR's last column, so the grid reaches the closing reCol call with
                    ' only five columns.
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                Case "BDA"
                    ' Of the families that show Y, BDA alone has no VMAX, and like DSA it has no
                    ' X. That gives 85 plus 245, 330, the same total as SIA.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 35, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "Y", "y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "ATOK", "Δtk", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                Case "WDA"
                    ' WDA's four 20-wide columns after NW keep its six identifiers to 160. With
                    ' 375 centred, the family comes to 535, the same as DSXW.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    ' WDA narrows COMPUERTA to 20 and gives OPCIONES, DS and RS 20 each.
                    With New miCol(df, "COMPUERTA", "Dk", 20, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "OPCIONES", "", 20, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "DS", "DS", 20, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "RS", "RS", 20, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "X", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "Y", "Y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "ATOH", "Δtoh", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "YH", "Yh", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
                ' These four families share one seven-column layout. SEPARA is the only
                ' left-aligned column in this method given a unit, mm.
                Case "STV", "TVO", "SVAFF", "SVAFS"
                    ' All four names get identical columns. To give one of them its own layout, it
                    ' must leave this label and get its own Case, because a name listed twice
                    ' would only ever reach its first match.
                    With New miCol(df, "TIPO", "MOD", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "NW", "NW", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "AIRE", "Z/A", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "SEPARA", "S", 50, False, alin.izquierda, "mm", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 40, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                ' LWD alone heads the model column Mod. at width 60, and places VK, in m/s, before
                ' the volume flow.
                Case "LWD"
                    ' LWD has both an H and an L key, each 30 wide. With COMPUERTA, TECHO and SAK,
                    ' its six identifiers total 270, and with 345 centred the family totals 615.
                    With New miCol(df, "TIPO", "Mod.", 60, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "H", "H", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "L", "L", 30, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "COMPUERTA", "Dk", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "TECHO", "Decke", 50, False, alin.izquierda, "", True) : End With
                    With New miCol(df, "SAK", "", 50, False, alin.izquierda, "", True) : End With
                    ' VK shares VMAX's m/s unit and 35 width but stands first among the centred
                    ' columns, ahead of VZU, rather than after X.
                    With New miCol(df, "VK", "Vk", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "VZU", "Vzu/Vab", 45, False, alin.centro, "m³/h", True) : End With
                    With New miCol(df, "LWA", "Lwa", 35, False, alin.centro, "dB(A)", True) : End With
                    With New miCol(df, "APT", "Δpt", 35, False, alin.centro, "Pa", True) : End With
                    With New miCol(df, "X", "x+y", 35, False, alin.centro, "m", True) : End With
                    With New miCol(df, "VMAX", "Vmax", 35, False, alin.centro, "m/s", True) : End With
                    With New miCol(df, "ATOK", "Δtok", 30, False, alin.centro, "K", True) : End With
                    With New miCol(df, "XKR", "Xkr", 30, False, alin.centro, "m", True) : End With
                    With New miCol(df, "I", "I", 30, False, alin.centro, "", True) : End With
                    With New miCol(df, "TV", "TV", 35, False, alin.centro, "", True) : End With
            End Select

            ' This runs only after every column for the family exists, with the panel width less
            ' 15, e.g. 785 for an 800-pixel-wide Panel2. The widths given above add up to 685 for
            ' DQJ, 290 for the STV group and 200 for DQJAR, so this argument and that sum can
            ' differ widely.
            .reCol(Panel2.Width - 15)
        End With
    End Sub
#End Region

End Class
