/*
 * Carries one calculation's inputs and outputs as plain auto-properties with no logic.
 * Non-nullable strings start as null through null! and numbers start at 0. The output side repeats
 * the same twelve quantities for two modes under the _F and _C suffixes, then adds the acoustic,
 * preheating and closing data. Being [Serializable], the whole object can be copied by runtime
 * formatters.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.AguaWSS
{
    /// <summary>
    /// The attribute is not inherited, so a subclass needing runtime serialization must declare it
    /// again.
    /// </summary>
    [Serializable]
    public class CNVA_DTO
    {
        public string GRUPO { get; set; } = null!;
        public string MODELO { get; set; } = null!;
        public string NL { get; set; } = null!;
        public string LONGITUD { get; set; } = null!;
        public string LG { get; set; } = null!;
        public string BATERIA { get; set; } = null!;
        public string MEDIDAS { get; set; } = null!;
        public string CARCASA { get; set; } = null!;
        public string SOPORTEREJILLA { get; set; } = null!;
        public string REJILLA { get; set; } = null!;
        public string BOCA { get; set; } = null!;
        public string BOCADIAMETRO { get; set; } = null!;
        public string POSICIONCONEXIONES { get; set; } = null!;
        public string CNXHIDRAULICA { get; set; } = null!;
        public string REGHIDRAULICA { get; set; } = null!;
        public string BOMBA { get; set; } = null!;
        public string CONTROL { get; set; } = null!;
        public string EJECUCION { get; set; } = null!;
        public string AISLAMIENTO { get; set; } = null!;
        public string PATASNIVELACION { get; set; } = null!;
        public string TAPA { get; set; } = null!;
        public int ALTITUD { get; set; }
        public string USO { get; set; } = null!;
        public int VUSO { get; set; }
        public string CALCULOPOR { get; set; } = null!;
        /// <summary>
        /// VR is an int and VRLS a double, the same int-plus-double pairing that VPR and VPRLS use
        /// further down.
        /// </summary>
        public int VR { get; set; }
        public double VRLS { get; set; }
        public int RPM { get; set; }
        public double SFP { get; set; }
        public double VENTRADA { get; set; }
        public int CONSUMO { get; set; }
        //OUT    
        //--FRIO
        public double TEW_F { get; set; }
        /// <summary>
        /// With TEW_F above, the twelve _F properties match the twelve _C ones in name and type.
        /// HRE, CW and HRS are int and the other nine are double, so both blocks must be edited
        /// together.
        /// </summary>
        public double TSW_F { get; set; }
        public double TR_F { get; set; }
        public int HRE_F { get; set; }
        public int CW_F { get; set; }
        public double QT_F { get; set; }
        public double QS_F { get; set; }
        public double QTP_F { get; set; }
        public double QTT_F { get; set; }
        public double APW_F { get; set; }
        public double TSA_F { get; set; }
        public int HRS_F { get; set; }
        //--CALOR
        public double TEW_C { get; set; }
        /// <summary>
        /// With TEW_C above, this block is the exact _C counterpart of the _F block.
        /// </summary>
        public double TSW_C { get; set; }
        public double TR_C { get; set; }
        public int HRE_C { get; set; }
        public int CW_C { get; set; }
        public double QT_C { get; set; }
        public double QS_C { get; set; }
        public double QTP_C { get; set; }
        public double QTT_C { get; set; }
        public double APW_C { get; set; }
        public double TSA_C { get; set; }
        public int HRS_C { get; set; }
        //--ACUSTICA
        public int F63 { get; set; }
        /// <summary>
        /// With F63 above, the eight band ints run F63 through F8000 and end with LWA. VPR and
        /// VPRLS follow, outside that band shape.
        /// </summary>
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        public int LWA { get; set; }
        public int VPR { get; set; }
        public double VPRLS { get; set; }
        //--PRECALENTAMIENTO
        public double TPR_F { get; set; }
        /// <summary>
        /// With TPR_F above, preheating keeps the same _F/_C split: TPR is a double and HRP an int
        /// in each mode.
        /// </summary>
        public int HRP_F { get; set; }
        public double TPR_C { get; set; }
        public int HRP_C { get; set; }
        //OTROS DATOS
        public string CODIGO { get; set; } = null!;
        /// <summary>
        /// With CODIGO above, these strings are null until set. PRECIO is a double and PG a string
        /// here.
        /// </summary>
        public string TEXTO { get; set; } = null!;
        public string DLLVERSION { get; set; } = null!;
        public double PRECIO { get; set; }
        public string PG { get; set; } = null!;
    }
}
