/*
 * Enumerates 23 resource identifiers, each set explicitly to a consecutive value from 0 to 22.
 */
namespace BELVOVIA.Reports.Enums
{
    public enum eResource
    {
        Git =                   0,
        Dif =                   1,
        LW_CNVA =               2,
        LW_CNVAOP =             3,
        LW_CNV =                4,
        LW_AQUARIS =            5,
        LW_NBS =                6,
        LW_CTT =                7,
        Bk =                    8,
        Sd =                    9,
        Vr =                    10,
        Mino =                  11,
        Combi =                 12,
        Cla =                   13,
        LW_CULTRASL =           14,
        Fil =                   15,
        DifAudix=               16,
        LW_AQUARISCURVE =       17,
        LW_NBSCURVE =           18,
        CombiNew =              19,
        LW_D601 =               20,
        VrPianoKS = 21,

        /// <summary>
        /// Because every value is explicit, any stored or cast integer keeps its meaning only while
        /// existing numbers stay unchanged; a new member would take 23.
        /// </summary>
        Valvulas = 22
    }
}
