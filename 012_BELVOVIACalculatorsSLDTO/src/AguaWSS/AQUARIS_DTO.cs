/*
 * Holds one set of inputs and results for a single calculation as a flat bag of auto-properties
 * with no behaviour of its own. The same instance carries the selection fields at the top, two
 * parallel condition blocks, and the long OUT block of grouped numeric results. Each string
 * property is initialised with null!, which only silences nullable warnings. A string read before
 * it is assigned is therefore still null, even though its type says it cannot be. The int and
 * double properties start at 0, so an unset result cannot be told apart from a computed zero.
 */
using System;

namespace BELVOVIA.Calculators.SLDTO.AguaWSS
{
    /// <summary>
    /// [Serializable] lets runtime formatters copy every property's backing field. The attribute is
    /// not inherited, so any subclass that must serialize has to carry it again.
    /// </summary>
    [Serializable]
    public class AQUARIS_DTO
    {
        /// <summary>
        /// These selection strings are all non-nullable in type but null at construction. Code that
        /// builds this object must assign each one it passes on, or later string operations on it
        /// will throw.
        /// </summary>
        public string FAMILIA { get; set; } = null!;
        public string GAMA { get; set; } = null!;
        public string MODELO { get; set; } = null!;
        public string INSTALACION { get; set; } = null!;
        public string MONTAJE { get; set; } = null!;
        public string POSCNXHIDRA { get; set; } = null!;
        public string VALFR { get; set; } = null!;
        public string VALCL { get; set; } = null!;
        public string ACTUADOR { get; set; } = null!;
        public string POSCNXELEC { get; set; } = null!;
        public string BANDEJA { get; set; } = null!;
        public string BOMBA { get; set; } = null!;
        public string MARCOBOCA { get; set; } = null!;
        public string UNIONFLEX { get; set; } = null!;
        public string EMBOCADURAZU { get; set; } = null!;
        public string DIFZU { get; set; } = null!;
        public string FILTRO { get; set; } = null!;
        public string BATERIAELEC { get; set; } = null!;
        public string MUEBLE { get; set; } = null!;
        public string MEDIDAS { get; set; } = null!;
        /// <summary>
        /// ALTITUD is an int, so it holds whole values only, while VELOCIDAD and SFP below are
        /// double and keep fractions.
        /// </summary>
        public int ALTITUD { get; set; }
        public string USO { get; set; } = null!;
        public double VELOCIDAD { get; set; }
        public int PS { get; set; }
        public int VZU { get; set; }
        public int VOLTIOS { get; set; }
        public int POTENCIA { get; set; }
        public double SFP { get; set; }
        public int RPM { get; set; }
        /// <summary>
        /// CALCULOPOR is a free string, and nothing here restricts which values it may take.
        /// </summary>
        public string CALCULOPOR { get; set; } = null!;
        //COOLING
        public double TW1_K { get; set; }
        /// <summary>
        /// With TW1_K above, the ten _K properties mirror the ten _H properties below name for name
        /// and type for type. HR, HR2 and VW are int and the rest are double. A change to one block
        /// needs the same change in the other to keep them parallel.
        /// </summary>
        public double TW2_K { get; set; }
        public double TR_K { get; set; }
        public double TL2_K { get; set; }
        public int HR_K { get; set; }
        public int HR2_K { get; set; }
        public int VW_K { get; set; }
        public double QT_K { get; set; }
        public double QS_K { get; set; }
        public double PAW_K { get; set; }
        //HEATING
        public double TW1_H { get; set; }
        /// <summary>
        /// With TW1_H above, this block matches the _K block exactly. For example, QT_H and QT_K
        /// are both double, while VW_H and VW_K are both int.
        /// </summary>
        public double TW2_H { get; set; }
        public double TR_H { get; set; }
        public double TL2_H { get; set; }
        public int HR_H { get; set; }
        public int HR2_H { get; set; }
        public int VW_H { get; set; }
        public double QT_H { get; set; }
        public double QS_H { get; set; }
        public double PAW_H { get; set; }
        //OUT 
        public int F63 { get; set; }
        public int F125 { get; set; }
        public int F250 { get; set; }
        public int F500 { get; set; }
        public int F1000 { get; set; }
        public int F2000 { get; set; }
        public int F4000 { get; set; }
        public int F8000 { get; set; }
        public int LWA { get; set; }
        public int F63d { get; set; }
        public int F125d { get; set; }
        public int F250d { get; set; }
        public int F500d { get; set; }
        public int F1000d { get; set; }
        public int F2000d { get; set; }
        public int F4000d { get; set; }
        public int F8000d { get; set; }
        public int LWAd { get; set; }
        public int F63a { get; set; }
        public int F125a { get; set; }
        public int F250a { get; set; }
        public int F500a { get; set; }
        public int F1000a { get; set; }
        public int F2000a { get; set; }
        public int F4000a { get; set; }
        public int F8000a { get; set; }
        public int LWAa { get; set; }
        public int F63r { get; set; }
        public int F125r { get; set; }
        public int F250r { get; set; }
        public int F500r { get; set; }
        public int F1000r { get; set; }
        public int F2000r { get; set; }
        public int F4000r { get; set; }
        public int F8000r { get; set; }
        public int LWAr { get; set; }
        public int F63ar { get; set; }
        public int F125ar { get; set; }
        public int F250ar { get; set; }
        public int F500ar { get; set; }
        public int F1000ar { get; set; }
        public int F2000ar { get; set; }
        public int F4000ar { get; set; }
        public int F8000ar { get; set; }
        public int LWAar { get; set; }
        /// <summary>
        /// The PI_ and PR_ groups each pair a CODIGO and a TEXTO string with eight double band
        /// values and an int APT. These band values keep fractions, unlike the int groups around
        /// them.
        /// </summary>
        public string PI_CODIGO { get; set; } = null!;
        public string PI_TEXTO { get; set; } = null!;
        public double PI_F63 { get; set; }
        public double PI_F125 { get; set; }
        public double PI_F250 { get; set; }
        public double PI_F500 { get; set; }
        public double PI_F1000 { get; set; }
        public double PI_F2000 { get; set; }
        public double PI_F4000 { get; set; }
        public double PI_F8000 { get; set; }
        public int PI_APT { get; set; }
        /// <summary>
        /// The rpt group sits between the PI_ and PR_ groups but uses the plain int F-plus-LWA
        /// shape.
        /// </summary>
        public int F63rpt { get; set; }
        public int F125rpt { get; set; }
        public int F250rpt { get; set; }
        public int F500rpt { get; set; }
        public int F1000rpt { get; set; }
        public int F2000rpt { get; set; }
        public int F4000rpt { get; set; }
        public int F8000rpt { get; set; }
        public int LWArpt { get; set; }
        public string PR_CODIGO { get; set; } = null!;
        public string PR_TEXTO { get; set; } = null!;
        public double PR_F63 { get; set; }
        public double PR_F125 { get; set; }
        public double PR_F250 { get; set; }
        public double PR_F500 { get; set; }
        public double PR_F1000 { get; set; }
        public double PR_F2000 { get; set; }
        public double PR_F4000 { get; set; }
        public double PR_F8000 { get; set; }
        public int PR_APT { get; set; }
        public int F_f63I { get; set; }
        public int F_f125I { get; set; }
        public int F_f250I { get; set; }
        public int F_f500I { get; set; }
        public int F_f1000I { get; set; }
        public int F_f2000I { get; set; }
        public int F_f4000I { get; set; }
        public int F_f8000I { get; set; }
        public int F_LWAI { get; set; }
        public int F_f63R { get; set; }
        public int F_f125R { get; set; }
        public int F_f250R { get; set; }
        public int F_f500R { get; set; }
        public int F_f1000R { get; set; }
        public int F_f2000R { get; set; }
        public int F_f4000R { get; set; }
        public int F_f8000R { get; set; }
        public int F_LWAR { get; set; }
        /// <summary>
        /// These trailing strings are also null until assigned.
        /// </summary>
        public string CODIGOGRID { get; set; } = null!;
        public string CODIGO { get; set; } = null!;
        public string TEXTO { get; set; } = null!;
        public string DLLVERSION { get; set; } = null!;
    }
}
