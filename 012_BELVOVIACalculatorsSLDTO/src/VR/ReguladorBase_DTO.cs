/*
 * A serializable base record for every regulator DTO in this namespace, with no logic. Many values
 * come in pairs, a plain member and a _bis twin (VZU, VK, the str and ab series with their LWA
 * totals, LP values, Vw/Atw/Qk/Apw/Apl). Each twin is its own independent property and nothing
 * copies between them. It also holds an IL series, range limits, Altitud and temperature doubles,
 * and code, text and price members.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.VR
{
    /// <summary>
    /// [Serializable] is not inherited, so subclasses such as MBM_DTO or VAS_DTO, which lack their
    /// own mark, cannot be binary-serialized even though this base can.
    /// </summary>
    [Serializable]
    public class ReguladorBase_DTO
    {
        public string MODELO { get; set; }
        /// <summary>
        /// VMP_DTO and VRAOLD_DTO each redeclare FORMA, and VRAOLD_DTO also redeclares
        /// CONSTRUCCION, hiding these. A reference typed as ReguladorBase_DTO reaches this slot,
        /// not theirs.
        /// </summary>
        public string FORMA { get; set; }
        /// <summary>
        /// VAS_DTO hides BATERIA with its own property of the same name.
        /// </summary>
        public string BATERIA { get; set; }
        public string CONSTRUCCION { get; set; }
        public int VZU { get; set; }
        public int VZU_bis { get; set; }
        /// <summary>
        /// VZUmin and VZUmax are independent of rVZUmin and rVZUmax below; the class ties no range
        /// to VZU.
        /// </summary>
        public int VZUmin { get; set; }
        public int VZUmax { get; set; }
        public int AP { get; set; }
        public double RS { get; set; }
        public double VK { get; set; }
        public double VK_bis { get; set; }
        /// <summary>
        /// Each str and ab series holds eight ints from F63 to F8000 followed by a LWA total. A
        /// _bis copy of every one of them follows, so there are four series in all.
        /// </summary>
        public int F63str { get; set; }
        public int F125str { get; set; }
        public int F250str { get; set; }
        public int F500str { get; set; }
        public int F1000str { get; set; }
        public int F2000str { get; set; }
        public int F4000str { get; set; }
        public int F8000str { get; set; }
        public int LWAst { get; set; }
        public int F63str_bis { get; set; }
        public int F125str_bis { get; set; }
        public int F250str_bis { get; set; }
        public int F500str_bis { get; set; }
        public int F1000str_bis { get; set; }
        public int F2000str_bis { get; set; }
        public int F4000str_bis { get; set; }
        public int F8000str_bis { get; set; }
        public int LWAst_bis { get; set; }
        public int F63ab { get; set; }
        public int F125ab { get; set; }
        public int F250ab { get; set; }
        public int F500ab { get; set; }
        public int F1000ab { get; set; }
        public int F2000ab { get; set; }
        public int F4000ab { get; set; }
        public int F8000ab { get; set; }
        public int LWAab { get; set; }
        public int F63ab_bis { get; set; }
        public int F125ab_bis { get; set; }
        public int F250ab_bis { get; set; }
        public int F500ab_bis { get; set; }
        public int F1000ab_bis { get; set; }
        public int F2000ab_bis { get; set; }
        public int F4000ab_bis { get; set; }
        public int F8000ab_bis { get; set; }
        public int LWAab_bis { get; set; }
        public int LPst { get; set; }
        public int LPst_bis { get; set; }
        public int LPab { get; set; }
        public int LPab_bis { get; set; }
        /// <summary>
        /// The IL series uses the same eight names without a suffix and has no total or _bis twin.
        /// </summary>
        public int IL63 { get; set; }
        public int IL125 { get; set; }
        public int IL250 { get; set; }
        public int IL500 { get; set; }
        public int IL1000 { get; set; }
        public int IL2000 { get; set; }
        public int IL4000 { get; set; }
        public int IL8000 { get; set; }
        public int rVZUnom { get; set; }
        public int rVZUmin { get; set; }
        public int rVZUmax { get; set; }
        public int rTPmin { get; set; }
        public int rTPmax { get; set; }
        /// <summary>
        /// VAS_DTO declares its own Altitud, so this one and the subclass's are separate values.
        /// </summary>
        public int Altitud { get; set; }
        public double Traum { get; set; }
        public double Tew { get; set; }
        public double Tsw { get; set; }
        /// <summary>
        /// Vw and Vw_bis are ints while Atw, Qk, Apw and Apl and their twins are doubles.
        /// </summary>
        public int Vw { get; set; }
        public double Atw { get; set; }
        public double Qk { get; set; }
        public double Apw { get; set; }
        public double Apl { get; set; }
        public int Vw_bis { get; set; }
        public double Atw_bis { get; set; }
        public double Qk_bis { get; set; }
        public double Apw_bis { get; set; }
        public double Apl_bis { get; set; }
        public string CODIGO { get; set; }
        public string TEXTO { get; set; }
        public string CALCULO { get; set; }
        public double PRECIO { get; set; }
        public string PG { get; set; }
        public string DLLVERSION { get; set; }
    }
}
