/*
 * Holds one calculation's inputs and results as plain auto-properties with no behaviour.
 * Non-nullable strings start null through null!, and numbers start at 0.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.AguaWSS
{
    /// <summary>
    /// CLSCompliant(true) declares that this type's public surface uses only CLS-compliant types.
    /// Unlike its AguaWSS siblings, it has no [Serializable].
    /// </summary>
    [CLSCompliant(true)]
    public class CNV_DTO
    {
        public string MODELO { get; set; } = null!;
        /// <summary>
        /// B, H and L are strings here, whereas the BK and CLA types declare them as int.
        /// </summary>
        public string B { get; set; } = null!;
        public string H { get; set; } = null!;
        public string L { get; set; } = null!;
        public string GAMA { get; set; } = null!;
        public string ANCHURA { get; set; } = null!;
        public string LN { get; set; } = null!;
        public string LG { get; set; } = null!;
        public string CARCASA { get; set; } = null!;
        public string SOPORTEREJILLA { get; set; } = null!;
        public string REJILLA { get; set; } = null!;
        public string BOCA { get; set; } = null!;
        public string BOCADIAMETRO { get; set; } = null!;
        public string POSICIONCONEXIONES { get; set; } = null!;
        public string CNXHIDRAULICA { get; set; } = null!;
        public string REGHIDRAULICA { get; set; } = null!;
        public string CONTROL { get; set; } = null!;
        public string EJECUCION { get; set; } = null!;
        public string AISLAMIENTO { get; set; } = null!;
        public string PATASNIVELACION { get; set; } = null!;
        public string TAPA { get; set; } = null!;
        /// <summary>
        /// Only the _C suffix appears in this type. VW_C is an int and the other six _C values are
        /// double.
        /// </summary>
        public double TRAUM_C { get; set; }
        public double TEW_C { get; set; }
        public double TSW_C { get; set; }
        public int VW_C { get; set; }
        public double QK_C { get; set; }
        public double APW_C { get; set; }
        public double ATW_C { get; set; }
        public int ALTITUD { get; set; }
        public string CODIGO { get; set; } = null!;
        public string TEXTO { get; set; } = null!;
        public string MEDIDAS { get; set; } = null!;
        public string DLLVERSION { get; set; } = null!;
        /// <summary>
        /// PRECIO is a double, while PG is a string that stays null until assigned.
        /// </summary>
        public double PRECIO { get; set; }
        public string PG { get; set; } = null!;
    }
}
